''' <summary>
''' Maintains customer records in a list view with a details group box, reading and writing them
''' through connect queries built as SQL strings. On load it fetches the business ID, fills the list
''' through bindData and locks the text boxes through editable. Selecting a row copies its values
''' into the text boxes and into snapshot fields, which Save later compares against. Insert
''' generates the next CID number through IDString from the shared ds, and Insert and Edit set
''' currentOperation, which decides whether Save builds an INSERT or a column-by-column UPDATE.
''' Delete only flags a customer with no live contracts, and successful saves, deletes and search
''' keystrokes reload the list with the current filter.
''' </summary>
Public Class frmCustomer_Grid

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Filled in Load from the first row of MST_Business and written as the Business_id of every
    ''' inserted customer.
    ''' </summary>
    Private strBusinessID As Object = ""
    ''' <summary>
    ''' Shared query object; most methods replace it with a New connect, but btnInsert_Click reuses
    ''' whichever instance was created last.
    ''' </summary>
    Private objCon As connect
    ''' <summary>
    ''' Shared result set; IDString reads the Cust_ID rows that btnInsert_Click left here, so no
    ''' other query may run between those two steps.
    ''' </summary>
    Private ds As DataSet
    Private rowIndex As Integer
    ''' <summary>
    ''' strCustId is the key used by delete and update; the other fields are a snapshot of the
    ''' selected row that btnSave_Click compares against the text boxes to decide which columns to
    ''' update.
    ''' </summary>
    Private strCustId, strCustName, strCustAdrs, strCustPhone, strCustLicense As String
    Private strCustPassport, strCustLocalAdrs As String
    ''' <summary>
    ''' Either "insert" or "edit"; set by the Insert and Edit buttons, and it chooses which
    ''' statement btnSave_Click builds.
    ''' </summary>
    Private currentOperation As String = "insert"
    ''' <summary>
    ''' "ALL" means an unfiltered list; the field keeps the last search text so refreshes after save
    ''' or delete keep the same filter.
    ''' </summary>
    Private strSearch As String = "ALL"
    ''' <summary>
    ''' Delete message parts 0 to 3, given English defaults in LoadResource and replaced from the
    ''' resource file when keys match.
    ''' </summary>
    Private messages() As String


    Private Sub frmCustomer_Grid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        objCon = New connect
        objCon.Query = "Select business_ID from MST_Business"
        ds = New DataSet
        ds = objCon.CRM_Find
        ' Takes the first column of the first row, so MST_Business must hold at least one row or
        ' this indexing throws.
        strBusinessID = ds.Tables(0).Rows(0).Item(0)
        Me.bindData(strSearch)
        ' Starts with the fields locked; Edit and Delete stay off until a row is selected, and
        ' Save stays off until Insert or Edit is pressed.
        editable(True)

        btnInsert.Enabled = True
        btnEdit.Enabled = False
        btnSave.Enabled = False
        btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from the non-deleted customers matching search and leaves the text
    ''' boxes read-only.
    ''' </summary>
    Function bindData(ByVal search As String)
        lviewCustomer.Items.Clear()
        objCon = New connect
        ' A search text equal to ALL is treated as the unfiltered case.
        If search = "ALL" Then
            objCon.Query = "SELECT Cust_ID ,Cust_Name,Cust_Adrs,Cust_Phone, Cust_DrLicenseNo ,Cust_PassportNo, Cust_LocalAdrs from Customer Where Del_Flag = 'N' "
        Else
            ' Doubling quotes keeps the text inside the SQL literals, e.g. O'Neil becomes O''Neil;
            ' ID, name, passport and license match as prefixes, while phone and both addresses
            ' match anywhere. An empty search yields the patterns '%' and '%%', which match any
            ' non-null value.
            Dim safeSearch As String = Replace(search, "'", "''")
            objCon.Query = "SELECT Cust_ID ,Cust_Name,Cust_Adrs,Cust_Phone, Cust_DrLicenseNo ,Cust_PassportNo, Cust_LocalAdrs" & _
                    " from Customer Where Del_Flag = 'N' " & _
                    " and  (Cust_ID like '" & safeSearch & "%'" & " or Cust_Name like '" & safeSearch & "%'" & " or cust_Phone like '%" & safeSearch & "%'" & _
                    " or  Cust_Adrs like '%" & safeSearch & "%'" & " or cust_PassportNo like '" & safeSearch & "%'" & _
                    " or  Cust_DrLicenseNo like '" & safeSearch & "%'" & " or Cust_LocalAdrs like '%" & safeSearch & "%')"

        End If
        ds = New DataSet

        ds = objCon.CRM_Find
        Dim lvewItem As ListViewItem
        If ds.Tables(0).Rows.Count > 0 Then

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' A new item's own text is SubItems(0), so the seven cells added below land at
                ' indexes 1 to 7; that offset is why the selection handler and LoadResource use
                ' indexes 1 to 7 and column 0 stays blank.
                lvewItem = New ListViewItem
                ' Each DBNull becomes an empty string so every item gets all seven cells in the
                ' query's column order.
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(0)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(0))
                Else
                    lvewItem.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(1)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(1))
                Else
                    lvewItem.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(2)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(2))
                Else
                    lvewItem.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(3)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(3))
                Else
                    lvewItem.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(4)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(4))
                Else
                    lvewItem.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(5)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(5))
                Else
                    lvewItem.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item(6)) Then
                    lvewItem.SubItems.Add(ds.Tables(0).Rows(i).Item(6))
                Else
                    lvewItem.SubItems.Add("")
                End If
                Dim count As Integer = lvewItem.SubItems.Count
                lviewCustomer.Items.Add(lvewItem)
            Next
        End If
        editable(True)
    End Function

    ''' <summary>
    ''' When read is True, every text box directly inside gboxCust is locked and shows its text in
    ''' BurlyWood; when False, they are unlocked with black text. Only the group's direct Controls
    ''' are walked, so nested controls are not reached.
    ''' </summary>
    Function editable(ByVal read As Boolean)
        Dim objctl As Control
        Dim objTxt As TextBox
        For Each objctl In gboxCust.Controls
            If TypeOf objctl Is TextBox Then
                objTxt = CType(objctl, TextBox)
                objTxt.ReadOnly = read
                If read Then
                    objTxt.BackColor = Color.White
                    objTxt.ForeColor = Color.BurlyWood
                Else
                    objTxt.BackColor = Color.White
                    objTxt.ForeColor = Color.Black
                End If
            End If
        Next
    End Function

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Unlocks the fields for the selected row; the snapshot taken at selection stays the
        ' baseline for the update.
        editable(False)
        currentOperation = "edit"
        btnSave.Enabled = True
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        objCon = New connect
        ' Counts the live contracts of the selected customer; any such contract blocks the delete.
        objCon.Query = "SELECT cont_id From Contract where Cust_ID = '" & Replace(strCustId, "'", "''") & "'" & " and Del_Flag = 'N' "
        ds = New DataSet
        ds = objCon.CRM_Find
        Dim count As Integer = ds.Tables(0).Rows.Count
        Dim msgStr As String = ""
        ' With the default messages, a count of 1 builds "Can not delete Customer! There is 1
        ' booking(s) for this customer", and a count of 3 uses messages(1) for the plural.
        If count = 1 Then
            msgStr = messages(0) & " " & count.ToString & " " & messages(3)
        ElseIf count > 1 Then
            msgStr = messages(1) & "  " & count.ToString & " " & messages(3)
        Else
            msgStr = messages(2)
        End If
        If count > 0 Then
            MessageBox.Show(msgStr)
        Else

            ' Asks for confirmation with No as the default button, so pressing Enter cancels.
            Dim msgInt As Integer = System.Windows.Forms.MessageBox.Show(msgStr, "Delete Operation", MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)
            If msgInt = DialogResult.Yes Then
                ' Soft delete: the row stays and only Del_Flag changes, which hides it from
                ' bindData's queries.
                objCon.nonQuery = "Update Customer Set Del_Flag = 'Y'" & _
                                  " Where Cust_Id = '" & Replace(strCustId, "'", "''") & "' "
                objCon.CRM_Save()
                Me.bindData(strSearch)

                Dim objCtrl As Control
                For Each objCtrl In gboxCust.Controls
                    If TypeOf objCtrl Is TextBox Then
                        objCtrl.Text = ""
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim objCtrl As Control
        For Each objCtrl In gboxCust.Controls
            If TypeOf objCtrl Is TextBox Then
                objCtrl.Text = ""
            End If
        Next
        ' Reads every ID, deleted ones included, ordered by length and then by text, so for IDs
        ' made of CID plus digits the last row is the numerically highest, e.g. CID10000 sorts
        ' after CID9999.
        objCon.Query = "Select Cust_ID from CUSTOMER order by Len(Cust_ID), Cust_ID"
        ds = New DataSet
        ds = objCon.CRM_Find
        strCustId = "CID"
        ' IDString reads the ds just filled here; with no rows the new ID is CID0001, and after
        ' CID0041 it is CID0042.
        strCustId = strCustId + IDString(ds.Tables(0).Rows.Count, 3)
        currentOperation = "insert"
        editable(False)
        btnSave.Enabled = True
        btnEdit.Enabled = False
        btnDelete.Enabled = False
    End Sub

    Private Sub lviewCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lviewCustomer.SelectedIndexChanged
        If lviewCustomer.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Uses the lowest selected index.
        For i As Integer = 0 To lviewCustomer.Items.Count - 1
            If lviewCustomer.Items(i).Selected Then
                rowIndex = i
                Exit For
            End If
        Next
        ' Subitem indexes 1 to 7 follow the column order bindData added: ID, name, address, phone,
        ' license, passport, local address.
        strCustId = lviewCustomer.Items(rowIndex).SubItems(1).Text
        txtName.Text = lviewCustomer.Items(rowIndex).SubItems(2).Text
        txtAdrs.Text = lviewCustomer.Items(rowIndex).SubItems(3).Text
        txtPhone.Text = lviewCustomer.Items(rowIndex).SubItems(4).Text
        txtLicense.Text = lviewCustomer.Items(rowIndex).SubItems(5).Text
        txtPassport.Text = lviewCustomer.Items(rowIndex).SubItems(6).Text
        txtLocalAddrs.Text = lviewCustomer.Items(rowIndex).SubItems(7).Text

        ' Snapshot of the loaded values; btnSave_Click updates only the columns whose text boxes
        ' differ from these.
        strCustName = txtName.Text
        strCustAdrs = txtAdrs.Text
        strCustPhone = txtPhone.Text
        strCustLicense = txtLicense.Text
        strCustPassport = txtPassport.Text
        strCustLocalAdrs = txtLocalAddrs.Text

        editable(True)
        btnEdit.Enabled = True
        btnDelete.Enabled = True
    End Sub

    Private Sub lviewCustomer_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lviewCustomer.ItemCheck
    End Sub


    Private Sub lviewCustomer_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lviewCustomer.ItemActivate
    End Sub
    ''' <summary>
    ''' Returns the numeric part of the next customer ID as a zero-padded string of digits + 1
    ''' characters, growing only when the number outgrows that width; count is the row count of the
    ''' Cust_ID query held in ds.
    ''' </summary>
    Function IDString(ByVal count As Integer, ByVal digits As Integer)
        Dim i As Integer = 0
        Dim id As Integer = 1, y As Integer = 1
        Dim resultID As String = ""
        If (count = 0) Then
            y = 1
        Else
            ' Requires the last ID to have a three-character prefix followed only by digits,
            ' otherwise Integer.Parse throws; e.g. CID0041 gives 0041, then id 42 and y 2.
            Dim strID As String = ds.Tables(0).Rows(count - 1).Item(0)
            strID = strID.Substring(3)
            id = Integer.Parse(strID) + 1
            strID = id.ToString()
            y = strID.Length
        End If

        ' Pads with digits - y + 1 zeros. For id 42 with digits 3 that is two zeros, giving 0042;
        ' the count 0 case pads three zeros before 1, giving 0001; id 1000 gets none, and id 10000
        ' still yields all five digits.
        For i = y To digits Step 1
            resultID += "0"
        Next


        ' id is converted to its decimal text when appended after the zeros.
        resultID = resultID.Insert(resultID.Length, id)
        Return resultID
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' replace all the occurences of ' with `
        Dim objCtrl As Control
        ' Because every quote becomes a backtick here, the text box values below are concatenated
        ' into SQL literals without doubling.
        For Each objCtrl In gboxCust.Controls
            If TypeOf objCtrl Is TextBox Then
                objCtrl.Text = objCtrl.Text.Replace("'", "`")
            End If
        Next
        Dim msgStr As String = ""
        Dim strCatAdrs As String = ""
        Dim isValid As Boolean = True
        ' A name is the only required field; with an empty name nothing is written and only the
        ' prompt is shown.
        If txtName.Text = "" Then
            msgStr = "Enter Customer Name"
            isValid = False
        End If

        If isValid Then
            objCon = New connect
            If currentOperation = "insert" Then
                ' The optional columns and their values are appended under the same conditions in
                ' the same order, so each value lines up with its column; empty fields are left
                ' out of the statement.
                objCon.nonQuery = "Insert into Customer (Business_id,Cust_Id,Cust_Name"
                If txtPhone.Text <> "" Then
                    objCon.nonQuery &= ",Cust_Phone"
                End If
                If txtAdrs.Text <> "" Then
                    objCon.nonQuery &= ",Cust_Adrs"
                End If
                If txtPassport.Text <> "" Then
                    objCon.nonQuery &= ",Cust_PassportNo"
                End If
                If txtLicense.Text <> "" Then
                    objCon.nonQuery &= ",Cust_DrLicenseNo"
                End If
                If txtLocalAddrs.Text <> "" Then
                    objCon.nonQuery &= ",Cust_LocalAdrs "
                End If

                ' The business and customer IDs come from Load and btnInsert_Click, which must
                ' have run first.
                objCon.nonQuery &= ") Values ('" & Replace(Convert.ToString(strBusinessID), "'", "''") & "','" & Replace(strCustId, "'", "''") & "','" & txtName.Text & "'"
                If txtPhone.Text <> "" Then
                    objCon.nonQuery &= ",'" & txtPhone.Text & "'"
                End If
                If txtAdrs.Text <> "" Then
                    objCon.nonQuery &= ",'" & txtAdrs.Text & "'"
                End If
                If txtPassport.Text <> "" Then
                    objCon.nonQuery &= ",'" & txtPassport.Text & "'"
                End If
                If txtLicense.Text <> "" Then
                    objCon.nonQuery &= ",'" & txtLicense.Text & "'"
                End If
                If txtLocalAddrs.Text <> "" Then
                    objCon.nonQuery &= ",'" & txtLocalAddrs.Text & "'"
                End If
                objCon.nonQuery &= ")"
                objCon.CRM_Save()
                msgStr = "New customer inserted successfully..."
                Me.bindData(strSearch)
                editable(True)
                btnSave.Enabled = False
                btnDelete.Enabled = True
                btnEdit.Enabled = True
            ElseIf currentOperation = "edit" Then
                ' appender records whether a SET clause has been written, so later clauses get a
                ' leading comma; e.g. if only phone and address changed, the result is set
                ' cust_phone = '...',cust_Adrs = '...'.
                Dim appender As Boolean = False
                objCon.nonQuery = "Update Customer set "

                If txtName.Text <> strCustName Then
                    appender = True
                    objCon.nonQuery &= "cust_name = '" & txtName.Text & "'"
                End If
                If txtPhone.Text <> strCustPhone Then
                    If appender Then
                        objCon.nonQuery &= ",cust_phone = '" & txtPhone.Text & "'"
                    Else
                        objCon.nonQuery &= "cust_phone = '" & txtPhone.Text & "'"
                        appender = True
                    End If
                End If
                If txtAdrs.Text <> strCustAdrs Then
                    If appender Then
                        objCon.nonQuery &= ",cust_Adrs = '" & txtAdrs.Text & "'"
                    Else
                        objCon.nonQuery &= "cust_Adrs = '" & txtAdrs.Text & "'"
                        appender = True
                    End If
                End If
                If txtLocalAddrs.Text <> strCustLocalAdrs Then
                    If appender Then
                        objCon.nonQuery &= ",cust_LocalAdrs = '" & txtLocalAddrs.Text & "'"
                    Else
                        objCon.nonQuery &= "cust_LocalAdrs = '" & txtLocalAddrs.Text & "'"
                        appender = True
                    End If
                End If
                If txtPassport.Text <> strCustPassport Then
                    If appender Then
                        objCon.nonQuery &= ",cust_PassportNo = '" & txtPassport.Text & "'"
                    Else
                        objCon.nonQuery &= "cust_PassportNo = '" & txtPassport.Text & "'"
                        appender = True
                    End If
                End If
                If txtLicense.Text <> strCustLicense Then
                    If appender Then
                        objCon.nonQuery &= ",cust_DrLicenseNo = '" & txtLicense.Text & "'"
                    Else
                        objCon.nonQuery &= "cust_DrLicenseNo = '" & txtLicense.Text & "'"
                        appender = True
                    End If
                End If
                ' When no field differs, no statement runs, which avoids an UPDATE with an empty
                ' SET list.
                If appender Then
                    objCon.nonQuery &= " where cust_id = '" & Replace(strCustId, "'", "''") & "'"
                    objCon.CRM_Save()
                    msgStr = "Customer updated successfully..."
                    Me.bindData(strSearch)
                    editable(True)
                    btnSave.Enabled = False
                    btnDelete.Enabled = True
                    btnEdit.Enabled = True
                Else
                    msgStr = "There are no changes to be saved.."
                End If
            End If
        End If
        ' Shows the outcome of whichever branch ran: the validation prompt, a success message or
        ' the no-changes notice.
        MessageBox.Show(msgStr)
    End Sub

    ''' <summary>
    ''' Every keystroke re-runs the query and stores the text for later refreshes.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        strSearch = txtSearch.Text
        Me.bindData(strSearch)
    End Sub
    ''' <summary>
    ''' Sets English defaults first, then overrides captions, list column headers and delete
    ''' messages from Strings.resources when that file exists in the current directory.
    ''' </summary>
    Function LoadResource()
        ' Allocates indexes 0 to 5; only 0 to 3 are filled.
        ReDim messages(5)
        messages(0) = "Can not delete Customer! There is"
        messages(1) = "Can not delete Customer! There are"
        messages(2) = "Are You sure to delete!"
        messages(3) = "booking(s) for this customer"


        Dim us As Integer = TextToResource.Read("Strings")
        If System.IO.File.Exists("Strings.resources") Then
            Dim reader As New System.Resources.ResourceReader("Strings.resources")
            Dim dicEntry As DictionaryEntry
            Dim dicEnum As System.Collections.IDictionaryEnumerator = reader.GetEnumerator

            Dim formResources As System.Collections.IDictionaryEnumerator = _
                reader.GetEnumerator
            Do While formResources.MoveNext()
                dicEntry = formResources.Current
                ' Keys are upper-cased, so matching ignores case; keys not listed below are
                ' skipped.
                Dim resxKey As String = dicEntry.Key.ToString().ToUpper()
                Select Case resxKey
                    Case "GBOXCUST"
                        gboxCust.Text = dicEntry.Value.ToString
                    Case "BTNEXIT"
                        btnExit.Text = dicEntry.Value.ToString
                    Case "BTNEDIT"
                        btnEdit.Text = dicEntry.Value.ToString
                    Case "BTNINSERT"
                        btnInsert.Text = dicEntry.Value.ToString
                    Case "BTNSAVE"
                        btnSave.Text = dicEntry.Value.ToString
                    Case "BTNDELETE"
                        btnDelete.Text = dicEntry.Value.ToString
                    Case "LBLADDRESS"  'should be present in Lables
                        lblAddress.Text = dicEntry.Value.ToString
                        ' Column indexes 1 to 7 match the subitem layout from bindData, with
                        ' column 0 holding the blank item text.
                        lviewCustomer.Columns(3).Text = dicEntry.Value.ToString
                    Case "LBLCUSTID"
                        ' The ID key only renames the list column; no label is set.
                        lviewCustomer.Columns(1).Text = dicEntry.Value.ToString
                    Case "LBLCUSTNAME"
                        lblCustName.Text = dicEntry.Value.ToString
                        lviewCustomer.Columns(2).Text = dicEntry.Value.ToString
                    Case "LBLCUSTPHONE"
                        lblCustPhone.Text = dicEntry.Value.ToString
                        lviewCustomer.Columns(4).Text = dicEntry.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = dicEntry.Value.ToString
                    Case "LBLDRVLICENSE"
                        lblDrvLicense.Text = dicEntry.Value.ToString
                        lviewCustomer.Columns(5).Text = dicEntry.Value.ToString
                    Case "LBLPPORTNO"
                        lblPPortNo.Text = dicEntry.Value.ToString
                        lviewCustomer.Columns(6).Text = dicEntry.Value.ToString
                    Case "LBLLOCALADDRESS"
                        lblLocalAddress.Text = dicEntry.Value.ToString
                        lviewCustomer.Columns(7).Text = dicEntry.Value.ToString

                    ' These keys replace the default delete message parts used by btnDelete_Click.
                    Case "MSGDELETE1"
                        messages(0) = dicEntry.Value.ToString
                    Case "MSGDELETE2"
                        messages(1) = dicEntry.Value.ToString
                    Case "MSGDELETE3"
                        messages(2) = dicEntry.Value.ToString
                    Case "MSGDELETE4"
                        messages(3) = dicEntry.Value.ToString
                End Select
            Loop
            reader.Close()


        End If

    End Function

    Private Sub gboxCust_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gboxCust.Enter

    End Sub
End Class
