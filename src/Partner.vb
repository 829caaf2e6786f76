''' <summary>
''' A Windows form that maintains the partner records of one business. On load it replaces captions
''' and messages with values from a resources file, takes the business ID from MST_BUSINESS and
''' lists every non-deleted partner in the grid. binddata is the shared refresh: it reloads dsFind
''' and copies the row at currentIndex into the three text boxes. The navigation buttons and grid
''' clicks move currentIndex and set StrP_ID, which Delete and Save act on. Insert and Edit set
''' currentOperation, which Save reads to choose between an INSERT and an UPDATE, after which the
''' saved row is found again by its ID. Delete only sets Del_Flag to 'Y', so rows stay in the table.
''' </summary>
Public Class Partner

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Resource"
    ''' <summary>
    ''' Fills messages with English defaults first, so the dialogs still have text when the
    ''' resources file is absent or lacks a key; entries found in the file then overwrite them.
    ''' </summary>
    Function LoadResource()
        ' ReDim gives six slots, indexes 0 to 5, and only 0 to 3 receive text.
        ReDim messages(5)
        messages(0) = "Are you Sure to Delete!"
        messages(1) = "Record Deleted Successfully..."
        messages(2) = "Data Saved successfully..."
        messages(3) = "Record updated successfully..."
        Dim x As Int32 = TextToResource.Read("Strings")
        ' The file name is relative, so it is looked up in the process's current directory. When
        ' it is absent, the controls keep their designer captions.
        If System.IO.File.Exists("Strings.resources") Then
            Dim rr As System.Resources.ResourceReader
            Dim ds As System.Collections.DictionaryEntry
            Dim dss As System.Collections.IDictionaryEnumerator
            rr = New System.Resources.ResourceReader("Strings.resources")
            dss = rr.GetEnumerator
            Dim key As String
            ' Keys are upper-cased before matching, so their case in the file does not matter.
            ' Keys not listed below fall through the Select Case and are ignored.
            Dim sr As System.Collections.IDictionaryEnumerator = rr.GetEnumerator
            Do While sr.MoveNext
                ds = sr.Current
                key = ds.Key.ToString.ToUpper
                Select Case (key)
                    Case "PARTNER"
                        Me.Text = (ds.Value.ToString())
                    Case "BTNEXIT"
                        btnExit.Text = (ds.Value.ToString())

                    Case "BTNEDIT"
                        btnEdit.Text = (ds.Value.ToString())

                    Case "BTNINSERT"
                        btnInsert.Text = (ds.Value.ToString())

                    Case "BTNSAVE"
                        btnSave.Text = (ds.Value.ToString())

                    Case "BTNDELETE"
                        btnDelete.Text = (ds.Value.ToString())

                    Case "BTNFIND"
                        btnFind.Text = (ds.Value.ToString())
                    Case "LBLSEARCH"
                        lblSearch.Text = (ds.Value.ToString())
                    Case "LBLPRTNRNAME"
                        lblPrtnrName.Text = (ds.Value.ToString())
                    Case "LBLCONTACTDETAILS"
                        lblContactDetails.Text = (ds.Value.ToString())
                    Case "LBLPRTNRCOMMISSION"
                        lblPrtnrCommission.Text = (ds.Value.ToString())
                    ' The MSG keys map onto the message slots as follows: MSGDELETE3 to 0,
                    ' MSGDELETE6 to 1, MSGSAVE to 2 and MSGUPDATE to 3.
                    Case "MSGDELETE3"
                        messages(0) = (ds.Value.ToString())
                    Case "MSGDELETE6"
                        messages(1) = (ds.Value.ToString())
                    Case "MSGSAVE"
                        messages(2) = (ds.Value.ToString())
                    Case "MSGUPDATE"
                        messages(3) = (ds.Value.ToString())
                End Select
            Loop
            ' Closing the reader releases the resources file.
            rr.Close()
        End If
    End Function
#End Region


#Region "Variables"
    ''' <summary>
    ''' ds holds only the prtnr_ID list that IDString reads, while dsFind holds the rows shown in
    ''' the grid.
    ''' </summary>
    Private ds As DataSet
    Private dsFind As DataSet
    ''' <summary>
    ''' strID is the business filter used by every query. This start value is kept unless
    ''' MST_BUSINESS returns exactly one row.
    ''' </summary>
    Private strID As String = "CRM001"
    ''' <summary>
    ''' StrP_ID is the ID of the selected partner, and the delete and update statements are aimed at
    ''' it.
    ''' </summary>
    Private StrP_ID As String
    ''' <summary>
    ''' currentIndex is the row position in dsFind. Navigation, grid clicks, binddata and Save all
    ''' share it.
    ''' </summary>
    Private currentIndex As Integer = 0
    Private objCon As connect
    ''' <summary>
    ''' currentOperation holds "nothing", "insert" or "edit", and btnSave_Click acts only on the
    ''' last two.
    ''' </summary>
    Private currentOperation As String = "nothing"
    Private p_ID As String
    ''' <summary>
    ''' p_Count is the next numeric ID suffix, which IDString sets.
    ''' </summary>
    Private p_Count As Integer = 1
    Private p_name As String
    Private p_contact As String
    Private p_Commisn As String
    Private messages() As String
#End Region

    ''' <summary>
    ''' Captions are loaded first, and navigation and edit stay disabled until binddata finds rows.
    ''' Passing True to Editable locks the text boxes for display.
    ''' </summary>
    Private Sub Partner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()

        btnNext.Enabled = False
        btnPrev.Enabled = False
        btnEdit.Enabled = False
        btnSave.Enabled = False
        Editable(gboxPartnerDtl, True)
        Dim dsLocal As DataSet

        objCon = New connect
        objCon.Query = "Select business_Id from MST_BUSINESS"
        dsLocal = New DataSet
        dsLocal = objCon.CRM_Find()
        ' A result of zero or several business rows leaves the default strID in place.
        If dsLocal.Tables(0).Rows.Count = 1 Then
            strID = dsLocal.Tables(0).Rows(0)(0)
        End If

        ' "ALL" makes binddata skip the name filter, so the grid starts with every partner.
        txtFind.Text = "ALL"
        binddata(txtFind.Text)

    End Sub
    Public Function bindPartner(ByVal strFind As String)
    End Function
    ''' <summary>
    ''' Passing True makes every plain TextBox in the container read-only with burlywood text for
    ''' display. Passing False makes them writable with black text, and txtFind is exempt only in
    ''' that branch.
    ''' </summary>
    Public Function Editable(ByVal container As Windows.Forms.GroupBox, ByVal edit As Boolean)
        Dim parnerContainer As New Windows.Forms.GroupBox
        Dim ctrl1 As Control
        Dim txt1 As TextBox
        parnerContainer = container
        If edit Then
            For Each ctrl1 In parnerContainer.Controls
                txt1 = New TextBox
                ' The exact runtime type is compared with a new TextBox's type, so controls
                ' derived from TextBox are not affected.
                If ctrl1.GetType.Equals(txt1.GetType) Then
                    txt1 = ctrl1
                    txt1.ReadOnly = True
                    txt1.BackColor = Color.White
                    txt1.ForeColor = System.Drawing.Color.BurlyWood
                End If
            Next
        Else
            For Each ctrl1 In parnerContainer.Controls
                txt1 = New TextBox
                If ctrl1.GetType.Equals(txt1.GetType) Then
                    txt1 = ctrl1
                    If UCase(txt1.Name) <> UCase("txtFind") Then
                        txt1.ReadOnly = False
                        txt1.BackColor = Color.White
                        txt1.ForeColor = System.Drawing.Color.Black
                    End If
                End If

            Next
        End If
    End Function

    ''' <summary>
    ''' Unlocks the boxes and blanks them for a new entry, and marks the operation so that Save
    ''' builds an INSERT.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Editable(gboxPartnerDtl, False)
        currentOperation = "insert"
        Dim c As Control
        Dim t As TextBox
        btnSave.Enabled = True
        For Each c In gboxPartnerDtl.Controls
            t = New TextBox
            If c.GetType.Equals(t.GetType) Then
                t = c
                t.Text = ""
            End If
        Next
        txtName.Focus()
    End Sub

    ''' <summary>
    ''' An empty search box does nothing.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        'search operation
        If txtFind.Text <> "" Then
            binddata(txtFind.Text)
            ' binddata has just replaced dsFind, so this count reflects the new search.
            If dsFind.Tables(0).Rows.Count < 1 Then
                MsgBox("No Records Found...")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Navigation and delete are disabled so that StrP_ID, the target of the UPDATE, cannot change
    ''' while editing.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Editable(gboxPartnerDtl, False)
        btnPrev.Enabled = False
        btnNext.Enabled = False
        btnDelete.Enabled = False
        btnSave.Enabled = True
        currentOperation = "edit"
    End Sub
    ''' <summary>
    ''' Builds the numeric part of a new partner ID from the last ID in ds, padding to three digits.
    ''' For example, last ID "PRT007" gives "007", then 8, then "008"; 12 gives "012". Values of
    ''' 1000 and up get no padding. With count 0, p_Count keeps its start value 1, giving "001".
    ''' </summary>
    Public Function IDString(ByVal count As Int32)
        Dim strTemp As String
        Dim i As Int32
        Dim int As Int32
        Dim strResult As String = ""
        'checks whether the dataset is empty 
        If count = 0 Then
            int = 1
        Else
            ' Takes the last row as the highest ID, which depends on the "order by Len(prtnr_Id),
            ' prtnr_Id" in the query that filled ds.
            strTemp = ds.Tables(0).Rows(count - 1)(0)
            ' Drops the first three characters, the letter prefix, so that only the digits are
            ' parsed.
            strTemp = strTemp.Substring(3)

            p_Count = Int32.Parse(strTemp) + 1
            strTemp = p_Count.ToString
            int = strTemp.Length
        End If
        ' The loop adds 3 minus int zeros. A length of 1 gives two zeros, a length of 2 gives one,
        ' and a length of 3 or more gives none.
        For i = int To 2
            strResult += "0"
        Next
        strResult = strResult.Insert(strResult.Length, p_Count)
        Return strResult
    End Function

    ''' <summary>
    ''' Moves one row forward and clamps at the last row. For example, with 3 rows and currentIndex
    ''' 2, the index becomes 3 and is set back to 2.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim row As Integer = dsFind.Tables(0).Rows.Count
        currentIndex = currentIndex + 1
        If currentIndex > row - 1 Then
            currentIndex = row - 1
        End If
        txtName.Clear()
        txtContact.Clear()
        txtCommission.Clear()
        ' The grid selection follows the same index, so a later grid click and the buttons agree.
        dgPartner.CurrentRowIndex = currentIndex
        If row > 0 Then
            ' A null field leaves its box empty, because all three boxes were cleared above.
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Partner ID")) Then
                StrP_ID = dsFind.Tables(0).Rows(currentIndex).Item("Partner ID")
                btnDelete.Enabled = True
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Partner Name")) Then
                txtName.Text = dsFind.Tables(0).Rows(currentIndex).Item("Partner Name")
            Else
                txtName.Clear()
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Contact Details")) Then
                txtContact.Text = dsFind.Tables(0).Rows(currentIndex).Item("Contact Details")
            Else
                txtContact.Clear()
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Commission %")) Then
                txtCommission.Text = dsFind.Tables(0).Rows(currentIndex).Item("Commission %")
            Else
                txtCommission.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves one row back and clamps at 0, so clicking at the first row reloads that row.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Dim row As Integer = dsFind.Tables(0).Rows.Count
        currentIndex = currentIndex - 1
        If currentIndex <= -1 Then
            currentIndex = 0
        End If
        txtName.Clear()
        txtContact.Clear()
        txtCommission.Clear()
        dgPartner.CurrentRowIndex = currentIndex
        If row > 0 Then
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Partner ID")) Then
                StrP_ID = dsFind.Tables(0).Rows(currentIndex).Item("Partner ID")
                btnDelete.Enabled = True
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Partner Name")) Then
                txtName.Text = dsFind.Tables(0).Rows(currentIndex).Item("Partner Name")
            Else
                txtName.Clear()
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Contact Details")) Then
                txtContact.Text = dsFind.Tables(0).Rows(currentIndex).Item("Contact Details")
            Else
                txtContact.Clear()
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Commission %")) Then
                txtCommission.Text = dsFind.Tables(0).Rows(currentIndex).Item("Commission %")
            Else
                txtCommission.Clear()
            End If
        End If
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The second button, No, is the default, so pressing Enter does not delete.
        If MessageBox.Show(messages(0), "Delete Operation", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2, MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.Yes Then
            objCon = New connect
            ' Soft delete. The row stays in MST_Partner but drops out of binddata's results, which
            ' require Del_Flag = 'N'.
            objCon.nonQuery = " update MST_Partner Set Del_Flag = 'Y' where prtnr_ID = '" & StrP_ID & "'"
            objCon.CRM_Save()
            MessageBox.Show(messages(1))
            txtName.Clear()
            txtContact.Clear()
            txtCommission.Clear()
            ' "*" reloads every non-deleted partner whatever the search text is, and the selection
            ' returns to the first row.
            binddata("*")
            If dsFind.Tables(0).Rows.Count > 0 Then
                currentIndex = 0
                dgPartner.CurrentRowIndex = currentIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the business's non-deleted partners, optionally filtered by name prefix. It then shows
    ''' the row at currentIndex, enables the record buttons and locks the boxes. When no rows come
    ''' back, the buttons and boxes keep their previous state.
    ''' </summary>
    Public Function binddata(ByVal strfind As String)
        objCon = New connect
        objCon.Query = "Select prtnr_ID as [Partner ID],prtnr_Name as [Partner Name],prtnr_Contact as " _
        & " [Contact Details],prtnr_Commisn as [Commission %] from MST_PARTNER where " _
        & " Business_ID = '" & strID & "' and Del_Flag = 'N' "
        ' "*" and "ALL" in any case mean no filter. The filter text comes from txtFind.Text, not
        ' from strfind. For example, "O'B" becomes like 'O''B%'.
        If strfind <> "*" And UCase(strfind) <> "ALL" Then
            objCon.Query = objCon.Query & " AND prtnr_Name like '" & txtFind.Text.Replace("'", "''") & "%'"
        End If

        UnSelectRows(dgPartner)
        dsFind = New DataSet
        dsFind = objCon.CRM_Find()
        ' The column aliases above become the grid's column headers and the item names read by
        ' navigation.
        dgPartner.DataSource = dsFind.Tables(0)
        If dsFind.Tables(0).Rows.Count > 0 Then
            ' A still-valid currentIndex is kept, so a rebind after a save stays on the same
            ' position until Save reselects the row.
            If currentIndex < 0 Or currentIndex > dsFind.Tables(0).Rows.Count - 1 Then
                currentIndex = 0
            End If
            btnDelete.Enabled = True
            btnNext.Enabled = True
            btnPrev.Enabled = True
            btnEdit.Enabled = True
            ' Partner ID is read without a null check, unlike the other three fields.
            StrP_ID = dsFind.Tables(0).Rows(currentIndex).Item("Partner ID")
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Partner Name")) Then
                txtName.Text = dsFind.Tables(0).Rows(currentIndex).Item("Partner Name")
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Contact Details")) Then
                txtContact.Text = dsFind.Tables(0).Rows(currentIndex).Item("Contact Details")
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Commission %")) Then
                txtCommission.Text = dsFind.Tables(0).Rows(currentIndex).Item("Commission %")
            End If
            Editable(gboxPartnerDtl, True)
        End If
    End Function


    ''' <summary>
    ''' Apostrophes become backticks before validation, so the stored name and contact carry
    ''' backticks. The commission is then validated and parsed in the invariant culture.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'replacing apostrophes with backticks
        txtContact.Text = txtContact.Text.Replace("'", "`")
        txtName.Text = txtName.Text.Replace("'", "`")

        Dim valid As Boolean = False
        Dim saveStr As String = ""
        Dim errMessage As String = ""
        Dim commission As Decimal
        If Trim(txtName.Text) = "" Then
            errMessage = "Enter Partner's Name"
        ElseIf Trim(txtCommission.Text) = "" Then
            errMessage = "Enter Partner's Commission %age"
        ElseIf Not CheckInput.isRational(txtCommission.Text, 99.99) Then
            errMessage = "Enter a valid Commission %"
        ElseIf Not Decimal.TryParse(Trim(txtCommission.Text), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, commission) Then
            errMessage = "Enter a valid Commission %"
        Else
            valid = True
        End If


        'save changes on insert 
        Dim count As Integer

        If currentOperation = "insert" Then
            If valid Then
                objCon = New connect
                ' There is no Del_Flag filter here, so soft-deleted partners still count and their
                ' IDs are not reissued.
                objCon.Query = " Select prtnr_ID from MST_PARTNER where Business_ID = '" & strID & "' order by Len(prtnr_Id), prtnr_Id"
                ds = New DataSet
                ds = objCon.CRM_Find()
                StrP_ID = "PRT"
                ' For example, a last ID of PRT009 gives PRT010.
                StrP_ID += IDString(ds.Tables(0).Rows.Count)
                p_ID = StrP_ID
                objCon = New connect
                saveStr = "Insert into MST_PARTNER" _
                & " (business_Id,prtnr_ID,prtnr_Name,prtnr_Commisn"
                ' The contact column and its value are added together, so the column and value
                ' lists stay the same length. A blank contact leaves the column out of the INSERT.
                If Trim(txtContact.Text) <> "" Then
                    saveStr &= ",prtnr_Contact "
                End If
                saveStr &= ") values ('" & strID & "' ,'" & StrP_ID & "', '" _
                & txtName.Text & "'," & commission.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                If Trim(txtContact.Text) <> "" Then
                    saveStr &= ",'" & txtContact.Text & "'"
                End If
                saveStr &= ")"
                objCon.nonQuery = saveStr

                objCon.CRM_Save()
                MessageBox.Show(messages(2))

                btnSave.Enabled = False
                ' The rebind keeps the current search text. If the new partner does not match it,
                ' the loop below ends with count equal to the row count.
                binddata(txtFind.Text)


                'showing index of last record inserted 
                count = 0
                ' Finds the saved partner's position by comparing the first column with p_ID.
                For count = 0 To dsFind.Tables(0).Rows.Count - 1
                    If dsFind.Tables(0).Rows(count)(0) = p_ID Then
                        Exit For
                    End If
                Next
                dgPartner.CurrentRowIndex = count
                currentIndex = count
                ' Calls the grid click handler directly to reload the text boxes from the
                ' reselected row.
                dgPartner_Click(sender, e)
            Else
                MsgBox(errMessage)
            End If
            'save changes on edit 
        ElseIf currentOperation = "edit" Then
            If valid Then
                p_ID = StrP_ID
                objCon = New connect

                saveStr = " Update MST_PARTNER set prtnr_Name = '" & txtName.Text & "'" _
                & ",prtnr_Commisn = " & commission.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "

                If Trim(txtContact.Text) <> "" Then
                    saveStr &= ",prtnr_Contact = '" & txtContact.Text & "'"
                Else
                    ' In an edit, a blank contact is written as NULL rather than left unchanged.
                    saveStr &= ",prtnr_Contact =null"
                End If

                saveStr &= " where prtnr_Id = '" & StrP_ID & "'"

                objCon.nonQuery = saveStr
                objCon.CRM_Save()

                MessageBox.Show(messages(3))
                binddata(txtFind.Text)
                count = 0

                For count = 0 To dsFind.Tables(0).Rows.Count - 1
                    If dsFind.Tables(0).Rows(count)(0) = p_ID Then
                        Exit For
                    End If
                Next

                dgPartner.CurrentRowIndex = count
                currentIndex = count
            Else
                MsgBox(errMessage)
            End If
        End If
        ' Delete is re-enabled only after a valid save, since Edit disabled it.
        If valid = True Then
            btnDelete.Enabled = True
        End If
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged


    End Sub

    ''' <summary>
    ''' Cells are read by column position 0 to 3, which relies on the column order of binddata's
    ''' select. An index of -1 means there is no current row.
    ''' </summary>
    Private Sub dgPartner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPartner.Click
        If dgPartner.CurrentRowIndex <> -1 Then
            txtName.Clear()
            txtContact.Clear()
            txtCommission.Clear()
            currentIndex = dgPartner.CurrentRowIndex

            ' Setting StrP_ID here makes the clicked row the target of Delete and Edit.
            StrP_ID = dgPartner.Item(currentIndex, 0)
            If Not IsDBNull(dgPartner.Item(currentIndex, 1)) Then
                txtName.Text = dgPartner.Item(currentIndex, 1)
            End If
            If Not IsDBNull(dgPartner.Item(currentIndex, 2)) Then
                txtContact.Text = dgPartner.Item(currentIndex, 2)
            End If
            If Not IsDBNull(dgPartner.Item(currentIndex, 3)) Then
                txtCommission.Text = dgPartner.Item(currentIndex, 3)
            End If
        End If
    End Sub

End Class
