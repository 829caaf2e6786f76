#Region "Imports"
Imports System.Resources
Imports System.IO
#End Region

''' <summary>
''' A Windows form for viewing and saving one customer record of a fixed business. A customer is
''' picked through a FindCustomer dialog, or by typing an ID. Any change to the ID box runs showAll,
''' which loads the remaining fields into text boxes and keeps the result in ds. On save, the row
''' count in ds decides between building an UPDATE and an INSERT statement, and the statement is
''' passed to a connect object. LoadResource must run before any save, because both save paths read
''' the messages array it fills. Load also records the name and phone values that the update path
''' compares against.
''' </summary>
Public Class CustomerDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Customer Details Form
    ''' </summary>
    ''' <remarks></remarks>
#Region "class variables"
    Dim objCon As connect
    ''' <summary>
    ''' Holds the result of the last showAll lookup. btnSave_Click reads its row count to choose
    ''' between UPDATE (a row exists) and INSERT (no row).
    ''' </summary>
    Dim ds As DataSet
    Dim strCustId As String
    ''' <summary>
    ''' strName and strPhone hold the name and phone as they were loaded. The update path uses them
    ''' as a baseline, so these two columns are written only when their text boxes differ from them.
    ''' </summary>
    Dim strName As String
    Dim strPhone As String
    Dim strPreBookId As String
    Dim strOther As String
    ''' <summary>
    ''' Used in the WHERE clause of the lookup and as the Business_Id value of every inserted row,
    ''' so all reads and writes in this form are limited to this one business.
    ''' </summary>
    Dim StrBusinessID As String = "CRM001"

    ''' <summary>
    ''' Filled by LoadResource. Index 1 is shown when nothing was saved and index 2 after a save.
    ''' </summary>
    Dim messages As String()
#End Region

#Region " btnSelect_Click "
    ''' <summary>
    ''' Fills the form from the row that is current in the dialog's grid, but only when the dialog
    ''' returns Yes. Grid columns are read by position: 0 is the ID, 1 the name, 3 the phone and 4
    ''' the value kept in strPreBookId.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim objform As New FindCustomer
        If objform.ShowDialog() = Windows.Forms.DialogResult.Yes Then
            Dim i As Integer = objform.dgCustomer.CurrentRowIndex
            strPreBookId = objform.dgCustomer.Item(i, 4)
            strName = objform.dgCustomer.Item(i, 1)
            strPhone = objform.dgCustomer.Item(i, 3)
            txtName.Text = strName
            txtPhone.Text = strPhone
            ' The ID is set last because changing it raises TextChanged and runs showAll. showAll
            ' then overwrites the phone and the other fields with the stored values, while the
            ' name set above stays.
            txtCustId.Text = objform.dgCustomer.Item(i, 0)
        End If

    End Sub
#End Region

#Region " btnSave_Click "
    ''' <summary>
    ''' Builds one SQL statement by string concatenation, adding only the columns whose text boxes
    ''' qualify and joining them with commas. found tracks whether a column has already been added,
    ''' so each column after the first gets a leading comma.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim found As Boolean
        Dim strSql As String
        ' Replaces every apostrophe in the group's text boxes with a backtick, so the text cannot
        ' end a quoted SQL literal early. The boxes themselves are changed, so the user sees the
        ' backticks afterwards.
        For Each ctl As Control In gboxCustDtl.Controls
            If TypeOf ctl Is System.Windows.Forms.TextBox Then
                ctl.Text = ctl.Text.Replace("'", "`")
            End If
        Next
        ' If the lookup found a row, an update is built. Name and phone are added only if they
        ' changed from the baseline, and each other field is added whenever it is non-empty.
        ' Example: the name is changed, the phone is unchanged and the address is "X". The result
        ' is " UPDATE Customer Set  Cust_Name = 'N',Cust_Adrs = 'X' WHERE Cust_ID = '<id>' ".
        If ds.Tables(0).Rows.Count > 0 Then
            strSql = " UPDATE Customer Set "
            If txtName.Text <> strName Then
                strSql = strSql & " Cust_Name = '" & txtName.Text & "'"
                found = True
            End If
            If txtPhone.Text <> strPhone Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & " Cust_Phone = '" & txtPhone.Text & "'"
                found = True
            End If
            If txtAddrs.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_Adrs = '" & txtAddrs.Text & "'"
                found = True
            End If
            If txtLocalAddrs.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_LocalAdrs = '" & txtLocalAddrs.Text & "'"
                found = True
            End If
            If txtPPortNo.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_PassportNo = '" & txtPPortNo.Text & "'"
                found = True
            End If
            If txtDrvLicense.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_DrLicenseNo = '" & txtDrvLicense.Text & "'"
                found = True
            End If
            If txtOther.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Other = '" & txtOther.Text & "'"
                found = True
            End If
            If found = True Then
                strSql = strSql & " WHERE Cust_ID = '" & txtCustId.Text & "' "
            End If
            ' When no column qualified, nothing is sent to the database and only the "no changes"
            ' message is shown.
            If found = True Then
                objCon = New connect
                objCon.nonQuery = strSql
                objCon.CRM_Save()
                MessageBox.Show(messages(2))
            Else
                MessageBox.Show(messages(1))
            End If
        Else  '' If ds.Tables(0).Rows.Count > 0
            ' No stored row exists, so an INSERT is built. Its column list and its value list are
            ' each built from the same non-empty checks, in the same field order, so each value
            ' lines up with its column.
            found = False
            strSql = "Insert into Customer ("
            If txtName.Text <> "" Then
                strSql = strSql & " Cust_Name"
                found = True
            End If
            If txtPhone.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & " Cust_Phone"
                found = True
            End If
            If txtAddrs.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_Adrs"
                found = True
            End If
            If txtLocalAddrs.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_LocalAdrs"
                found = True
            End If
            If txtPPortNo.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_PassportNo"
                found = True
            End If
            If txtDrvLicense.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Cust_DrLicenseNo"
                found = True
            End If
            If txtOther.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "Other"
                found = True
            End If
            If found = True Then
                strSql = strSql & ","
            End If
            ' Business_Id and Cust_Id are always the last two columns. The values for them are
            ' added at the end of the values list below.
            strSql = strSql & "Business_Id,Cust_Id) " & "values ( "
            If txtName.Text <> "" Then
                strSql = strSql & " '" & txtName.Text & "' "
                found = True
            End If
            If txtPhone.Text <> "" Then

                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & " '" & txtPhone.Text & "' "
                found = True
            End If
            If txtAddrs.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "'" & txtAddrs.Text & "'"
                found = True
            End If
            If txtLocalAddrs.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "'" & txtLocalAddrs.Text & "'"
                found = True
            End If
            If txtPPortNo.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "'" & txtPPortNo.Text & "'"
                found = True
            End If
            If txtDrvLicense.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "'" & txtDrvLicense.Text & "'"
                found = True
            End If
            If txtOther.Text <> "" Then
                If found = True Then
                    strSql = strSql & ","
                End If
                strSql = strSql & "'" & txtOther.Text & "'"
                found = True
            End If
            If found = True Then
                strSql = strSql & ","
            End If
            strSql = strSql & "'" & StrBusinessID & "','" & txtCustId.Text & "')"
            ' found is true here whenever at least one field was non-empty. When every field is
            ' empty, no insert is run.
            If found = True Then
                objCon = New connect
                objCon.nonQuery = strSql
                objCon.CRM_Save()
                MessageBox.Show(messages(2))
            Else
                MessageBox.Show(messages(1))
            End If
        End If
    End Sub
#End Region

#Region "Load()"

    ''' <summary>
    ''' LoadResource runs first, so that messages and the captions exist. The baseline values are
    ''' captured after showAll has filled the form.
    ''' </summary>
    Private Sub CustomerDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadResource()
        showAll()
        strName = txtName.Text
        strPhone = txtPhone.Text

    End Sub

#End Region

#Region " ShowAll() "
    ''' <summary>
    ''' Does nothing when the ID box is blank or whitespace. Otherwise it queries that customer
    ''' within StrBusinessID and copies each column into its text box, turning DBNull into an empty
    ''' string. The name column is not selected, so txtName is left as it is. Any exception closes
    ''' the form.
    ''' </summary>
    Public Function showAll()
        Try
            If Trim(txtCustId.Text) <> "" Then
                objCon = New connect
                objCon.Query = " Select Cust_phone,Cust_Adrs,Cust_PassportNo,Cust_DrLicenseNo,Cust_LocalAdrs,Other from CUSTOMER  where Cust_ID = '" & txtCustId.Text & "' and Business_ID = '" & StrBusinessID & "' "
                ds = New DataSet
                ' ds is replaced on each lookup. A blank ID leaves the previous ds in place.
                ds = objCon.CRM_Find
                If ds.Tables(0).Rows.Count > 0 Then

                    If IsDBNull(ds.Tables(0).Rows(0).Item("Cust_Phone")) = False Then
                        txtPhone.Text = ds.Tables(0).Rows(0).Item("Cust_Phone")
                    Else
                        txtPhone.Text = ""
                    End If
                    If IsDBNull(ds.Tables(0).Rows(0).Item("Cust_Adrs")) = False Then
                        txtAddrs.Text = ds.Tables(0).Rows(0).Item("Cust_Adrs")
                    Else
                        txtAddrs.Text = ""
                    End If
                    If IsDBNull(ds.Tables(0).Rows(0).Item("Cust_LocalAdrs")) = False Then
                        txtLocalAddrs.Text = ds.Tables(0).Rows(0).Item("Cust_LocalAdrs")
                    Else
                        txtLocalAddrs.Text = ""
                    End If
                    If IsDBNull(ds.Tables(0).Rows(0).Item("Cust_PassportNo")) = False Then
                        txtPPortNo.Text = ds.Tables(0).Rows(0).Item("Cust_PassportNo")
                    Else
                        txtPPortNo.Text = ""
                    End If
                    If IsDBNull(ds.Tables(0).Rows(0).Item("Cust_DrLicenseNo")) = False Then
                        txtDrvLicense.Text = ds.Tables(0).Rows(0).Item("Cust_DrLicenseNo")
                    Else
                        txtDrvLicense.Text = ""
                    End If
                    If IsDBNull(ds.Tables(0).Rows(0).Item("Other")) = False Then
                        txtOther.Text = ds.Tables(0).Rows(0).Item("Other")
                    Else
                        txtOther.Text = ""
                    End If
                End If

            End If
        Catch
            Me.Close()
        End Try
    End Function

#End Region

#Region " Editable() "
    ''' <summary>
    ''' Switches the text boxes of the given group box between two looks. When edit is True, every
    ''' text box becomes ReadOnly with BurlyWood text. When edit is False, every text box except the
    ''' one named txtFind (matched in any letter case) becomes writable with black text.
    ''' </summary>
    Public Function Editable(ByVal container As GroupBox, ByVal edit As Boolean)
        Dim gboxCustDtl As New GroupBox
        gboxCustDtl = container
        Dim ctl As Control
        Dim txtbox As TextBox

        If edit = True Then
            For Each ctl In gboxCustDtl.Controls
                txtbox = New TextBox
                ' The types are compared exactly, so a control whose class derives from TextBox
                ' does not match and is left unchanged.
                If ctl.GetType().Equals(txtbox.GetType()) Then

                    txtbox = CType(ctl, TextBox)
                    txtbox.ReadOnly = True
                    txtbox.BackColor = Color.White
                    txtbox.ForeColor = Color.BurlyWood

                End If
            Next
        Else
            Dim ctrl As Control
            Dim TxtBox1 As TextBox
            For Each ctrl In gboxCustDtl.Controls

                TxtBox1 = New TextBox

                If ctrl.GetType().Equals(TxtBox1.GetType()) Then
                    TxtBox1 = CType(ctrl, TextBox)
                    If UCase(TxtBox1.Name) <> UCase("txtFind") Then
                        TxtBox1.ReadOnly = False
                        TxtBox1.BackColor = Color.White
                        TxtBox1.ForeColor = Color.Black
                    End If


                End If
            Next
        End If
    End Function
#End Region

#Region " btnEdit_Click "
    ''' <summary>
    ''' Only enables saving. The read-only state of the fields is not changed here.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        btnSave.Enabled = True
    End Sub

#End Region

#Region " txtCustId_TextChanged "

    ''' <summary>
    ''' Keeps the detail fields in line with the ID box, whether it is typed in or set by
    ''' btnSelect_Click.
    ''' </summary>
    Private Sub txtCustId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustId.TextChanged
        showAll()
    End Sub

#End Region

#Region "LoadResource()"

    ''' <summary>
    ''' Sets the default message texts first. If a Strings.resources file exists, it then sets the
    ''' form caption, button texts and label texts from its entries.
    ''' </summary>
    Public Function LoadResource()
        ' The array has six slots, indexes 0 to 5. Only indexes 0 to 2 are filled.
        messages = New String(5) {}
        messages(0) = "New Customer Added..."
        messages(1) = "There are no Changes to Save..."
        messages(2) = "Data Saved Successfully..."

        Dim readResult As Integer = TextToResource.Read("Strings")
        If File.Exists("Strings.resources") Then
            Dim r As ResourceReader
            r = New ResourceReader("Strings.resources")
            Dim CurrentEntry As DictionaryEntry
            Dim resEnum As IDictionaryEnumerator = r.GetEnumerator()
            Dim key As String
            ' Keys are uppercased before matching, so the match ignores case. Keys not listed here
            ' are skipped, and a control keeps its designer text when its key is missing.
            For Each CurrentEntry In r
                key = CurrentEntry.Key.ToString().ToUpper()
                Select Case key
                    Case "CUSTOMERDETAILS"
                        Me.Text = CurrentEntry.Value.ToString()
                    Case "BTNSELECT"
                        btnSelect.Text = CurrentEntry.Value.ToString()
                    Case "BTNEXIT"
                        btnExit.Text = CurrentEntry.Value.ToString()
                    Case "BTNEDIT"
                        btnEdit.Text = CurrentEntry.Value.ToString()
                    Case "BTNSAVE"
                        btnSave.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTID"
                        lblCustId.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTNAME"
                        lblCustName.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTPHONE"
                        lblCustPhone.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTADDRESS"
                        lblCustAddress.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTLOCALADD"
                        lblCustLocalAdd.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTPASSPORT"
                        lblCustPassPort.Text = CurrentEntry.Value.ToString()
                    Case "LBLCUSTDRLICENSE"
                        lblCustDrLicense.Text = CurrentEntry.Value.ToString()
                    Case "LBLOTHERNOTE"
                        lblOther.Text = CurrentEntry.Value.ToString()
                End Select
            Next
            ' Closes the reader after all entries are read. If an entry throws an exception first,
            ' this line is not reached.
            r.Close()
        End If
    End Function

#End Region

End Class
