''' <summary>
''' Maintains the TRANSACTIONS table through a list view and three edit boxes: binddata loads every
''' row into lvTrans, selecting a row copies its cells into the boxes, and Save either inserts or
''' updates depending on whether strTransID is empty. After a save, insertRow or UpdateRow changes
''' the list view in place instead of reloading it, while Delete reloads through binddata. objCon is
''' created in binddata and reused by the delete, save and id code, so binddata has to run on Load
''' before any of them. LoadResource fills the validation messages and captions before the list is
''' loaded.
''' </summary>
Public Class frmMiscTrans

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Shared by every database call on the form and replaced with a new instance on each binddata
    ''' call.
    ''' </summary>
    Private objCon As connect
    Private ds As DataSet
    ''' <summary>
    ''' Empty means the next Save inserts, and anything else is the key of the row being edited;
    ''' before any selection it is Nothing, which VB treats as equal to "".
    ''' </summary>
    Private strTransID As String
    Private rowIndex As Integer
    Private strdate, strAmount, strDesc As String
    ''' <summary>
    ''' Validation prompts at indexes 0 to 4, with built-in defaults that the resource file may
    ''' override.
    ''' </summary>
    Private messages() As String

    Private Sub frmMiscTrans_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        btnInsert.Enabled = True
        btnDelete.Enabled = False
        binddata()
    End Sub
#Region "PoorMansTemplate"
    'PoorMansTemplate Will bind the data
    Function binddata()
        ' Emptied first so that reloading after a delete does not append duplicates.
        lvTrans.Items.Clear()
        Dim li As ListViewItem
        Dim strSql As String = "Select Trans_ID,dt_trans, amount,details from TRANSACTIONS order by dt_trans desc"
        objCon = New connect
        objCon.Query = strSql
        ds = New DataSet

        ds = objCon.CRM_Find
        ' Column indexes 0 to 3 follow the order of the SELECT list: ID, date, amount, details.
        If ds.Tables(0).Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To ds.Tables(0).Rows.Count - 1
                li = New ListViewItem
                ' A new ListViewItem already holds one subitem, so the ID is written into it and
                ' the other columns are appended.
                If Not IsDBNull(ds.Tables(0).Rows(i)(0)) Then
                    li.SubItems(0).Text = ds.Tables(0).Rows(i)(0)
                Else
                    li.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(1)) Then
                    Dim dt As Date
                    ' The date is shown as a current-culture short date, and the search box
                    ' compares against this text.
                    dt = ds.Tables(0).Rows(i)(1)
                    li.SubItems.Add(dt.ToShortDateString())
                Else
                    li.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(2)) Then
                    li.SubItems.Add(ds.Tables(0).Rows(i)(2))
                Else
                    li.SubItems.Add("")
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i)(3)) Then
                    li.SubItems.Add(ds.Tables(0).Rows(i)(3))
                Else
                    li.SubItems.Add("")
                End If

                lvTrans.Items.Add(li)
            Next
        End If
    End Function
#End Region

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Clear()
    End Sub

    Private Sub lvTrans_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvTrans.SelectedIndexChanged
        Dim i As Integer
        ' -1 means nothing is selected; the event also fires when the selection is cleared, and
        ' then the boxes are left unchanged.
        rowIndex = -1
        For i = 0 To lvTrans.Items.Count - 1
            If lvTrans.Items(i).Selected = True Then
                rowIndex = i
                Exit For
            End If
        Next
        If rowIndex >= 0 Then
            ' The edit boxes are filled from the list view's text, not from the dataset.
            strTransID = lvTrans.Items(rowIndex).SubItems(0).Text
            txtdate.Text = lvTrans.Items(rowIndex).SubItems(1).Text
            txtAmount.Text = lvTrans.Items(rowIndex).SubItems(2).Text
            txtDesc.Text = lvTrans.Items(rowIndex).SubItems(3).Text

            strdate = txtdate.Text
            strAmount = txtAmount.Text
            strDesc = txtDesc.Text

            btnDelete.Enabled = True
            btnSave.Enabled = True
        End If
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Button2 (No) is the default, so pressing Enter does not delete.
        If MessageBox.Show("Are you sure?", "Delete Operation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading) = DialogResult.Yes Then
            objCon.nonQuery = "Delete from TRANSACTIONS where Trans_ID = " & strTransID
            objCon.CRM_Save()
            ' The list is reloaded before clear, and clear empties strTransID so that the next
            ' Save inserts.
            binddata()
            clear()
            btnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Empties the boxes and strTransID, which switches Save into insert mode.
    ''' </summary>
    Function clear()
        txtdate.Clear()
        txtAmount.Clear()
        txtDesc.Clear()
        btnDate.Focus()
        strTransID = ""
    End Function
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Apostrophes become backticks because the description is placed inside a single-quoted
        ' SQL literal.
        txtDesc.Text = txtDesc.Text.Replace("'", "`")
        Dim saveFlag As Boolean = False
        Dim message As String
        ' Only the first failing check sets the message; for example, with both date and amount
        ' empty, only messages(0) is shown. An empty description is reported before an invalid
        ' amount.
        If txtdate.Text = "" Then
            message = messages(0)
            btnDate.Focus()
        ElseIf txtAmount.Text = "" Then
            message = messages(1)
            txtAmount.Focus()
        ElseIf txtDesc.Text = "" Then
            message = messages(3)
            txtDesc.Focus()
        ElseIf Not CheckInput.isRational(txtAmount.Text, 999999999) Then
            message = messages(2)
            txtAmount.Focus()
        Else
            saveFlag = True
        End If
        If saveFlag = True Then
            ' The new ID is kept in strTransID, so saving the same entry again runs the UPDATE
            ' branch.
            If strTransID = "" Then
                strTransID = id()
                ' There is no column list, so the values rely on the table's column order: ID,
                ' date, amount, details.
                objCon.nonQuery = "Insert into TRANSACTIONS VALUES (" & strTransID & ",'" & txtdate.Text & "'," & txtAmount.Text & ",'" & txtDesc.Text & "')"
                objCon.CRM_Save()
                ' The new row is placed at the top whatever its date, so the list may differ from
                ' binddata's date-descending order until the next reload.
                insertRow()
                btnDelete.Enabled = True
            Else
                objCon.nonQuery = "UPDATE TRANSACTIONS set Dt_trans = '" & txtdate.Text & "',Amount =" & txtAmount.Text & ",Details ='" & txtDesc.Text & "' where Trans_ID = " & strTransID
                objCon.CRM_Save()
                UpdateRow()
            End If
        Else
            MessageBox.Show(message)
        End If
    End Sub
    ''' <summary>
    ''' Gives one more than the largest stored ID; for example, a maximum of 41 yields "42".
    ''' </summary>
    Function id()
        objCon.Query = "Select max(Trans_ID) from TRANSACTIONS"
        Dim maxID As Integer
        maxID = objCon.CRM_Scalar
        id = CStr(maxID + 1)
    End Function
    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDate.Click
        ' The picked date is copied from Label1 only when the dialog returns Yes. Dispose is
        ' needed because a form shown with ShowDialog is not disposed when it closes.
        Dim calen As New myCalendar
        If calen.ShowDialog(Me) = DialogResult.Yes Then
            txtdate.Text = calen.Label1.Text
        End If
        calen.Dispose()
    End Sub

    Private Sub txtdate_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdate.Click
        Dim calen As New myCalendar
        If calen.ShowDialog(Me) = DialogResult.Yes Then
            txtdate.Text = calen.Label1.Text
        End If
        calen.Dispose()
    End Sub

    Private Sub lvTrans_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvTrans.ColumnClick

    End Sub

    Private Sub btnSearchDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchDate.Click
        Dim calen As New myCalendar
        If calen.ShowDialog(Me) = DialogResult.Yes Then
            txtSearchDate.Text = calen.Label1.Text
        End If
        calen.Dispose()
    End Sub

    Private Sub txtSearchDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchDate.Click
        Dim calen As New myCalendar
        If calen.ShowDialog(Me) = DialogResult.Yes Then
            txtSearchDate.Text = calen.Label1.Text
        End If
        calen.Dispose()
    End Sub

    ''' <summary>
    ''' Selects the first row whose date text exactly matches the box, so the formats of both texts
    ''' must agree.
    ''' </summary>
    Private Sub txtSearchDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchDate.TextChanged
        Dim i As Integer
        For i = 0 To lvTrans.Items.Count - 1
            If lvTrans.Items(i).SubItems(1).Text = txtSearchDate.Text Then
                lvTrans.Focus()
                lvTrans.Items(i).EnsureVisible()
                lvTrans.Items(i).Focused = True
                lvTrans.Items(i).Selected = True
                Exit For
            End If
        Next
    End Sub

#Region "PoorMan'sTemplate"
    ''' <summary>
    ''' Copies the just-inserted values into a new list row; setting Text fills subitem 0 with the
    ''' ID.
    ''' </summary>
    Function insertRow()
        Dim newTran As New ListViewItem
        newTran.Text = strTransID
        newTran.SubItems.Add(txtdate.Text)
        newTran.SubItems.Add(txtAmount.Text)
        newTran.SubItems.Add(txtDesc.Text)
        lvTrans.Items.Insert(0, newTran)
        lvTrans.Focus()
        ' Selecting the row raises SelectedIndexChanged, which copies it back into the boxes and
        ' enables Delete and Save.
        lvTrans.Items(0).Selected = True
    End Function
    Function UpdateRow()
        Dim i As Integer
        ' Finds the edited row by comparing its ID text with strTransID.
        For i = 0 To lvTrans.Items.Count - 1
            If lvTrans.Items(i).SubItems(0).Text = strTransID Then
                lvTrans.Items(i).SubItems(1).Text = txtdate.Text
                lvTrans.Items(i).SubItems(2).Text = txtAmount.Text
                lvTrans.Items(i).SubItems(3).Text = txtDesc.Text
                Exit For
            End If
        Next
        lvTrans.Focus()
        ' Exit For leaves i on the matched row, so that row becomes the selected one.
        lvTrans.Items(i).Selected = True
    End Function
#End Region

#Region "Reource"
    Function LoadResource()
        ' ReDim with 5 creates six slots, 0 to 5, of which 0 to 4 get defaults.
        ReDim messages(5)
        messages(0) = "Select Date"
        messages(1) = "Enter Amount"
        messages(2) = "Enter Valid Amount"
        messages(3) = "Enter Description"
        messages(4) = "Are You Sure ? Selected record will be deleted..."

        Dim readResult As Integer
        readResult = TextToResource.Read("Strings")

        ' If there is no resource file, the defaults above and the designer captions stay as they
        ' are.
        If System.IO.File.Exists("Strings.resources") Then
            Dim entry As DictionaryEntry
            Dim resourceReader As New System.Resources.ResourceReader("Strings.resources")
            Dim dictEnum As System.Collections.IDictionaryEnumerator = resourceReader.GetEnumerator
            Dim sKey As String
            For Each entry In resourceReader
                ' Keys are upper-cased so matching ignores case, and keys not listed below are
                ' skipped.
                sKey = entry.Key.ToString.ToUpper

                Select Case sKey
                    Case "FRMMISCTRANS"
                        Me.Text = entry.Value.ToString
                    Case "BTNEXIT"
                        btnExit.Text = entry.Value.ToString
                    Case "BTNINSERT"
                        btnInsert.Text = entry.Value.ToString
                    Case "BTNSAVE"
                        btnSave.Text = entry.Value.ToString
                    Case "BTNDELETE"
                        btnDelete.Text = entry.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = entry.Value.ToString
                    Case "LBLDATE"
                        lblDate.Text = entry.Value.ToString
                        ' One entry sets both the label and the matching list column header:
                        ' columns 1 to 3 are date, amount and description.
                        lvTrans.Columns(1).Text = entry.Value.ToString
                    Case "LBLAMOUNT"
                        lblAmount.Text = entry.Value.ToString
                        lvTrans.Columns(2).Text = entry.Value.ToString
                    Case "LBLDESCRIPTION1"
                        lblDescription.Text = entry.Value.ToString
                        lvTrans.Columns(3).Text = entry.Value.ToString
                    Case "MSGDATE"
                        messages(0) = entry.Value.ToString
                    Case "MSGAMOUNT"
                        messages(1) = entry.Value.ToString
                    Case "MSGVALIDAMOUNT"
                        messages(2) = entry.Value.ToString
                    Case "MSGDESC"
                        messages(3) = entry.Value.ToString
                    Case "MSGDELETE5"
                        messages(4) = entry.Value.ToString
                End Select
            Next
            resourceReader.Close()
        End If
    End Function
#End Region
End Class
