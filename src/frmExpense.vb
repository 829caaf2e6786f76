Option Strict Off
Option Explicit On
Imports System.Globalization
Public Class frmExpense
    Dim objCon As connect
    Dim ds, dsExpns As DataSet
    Dim strQry As String
    ''' <summary>
    ''' Holds either "insert" or "edit". btnSave_Click reads it to choose between an INSERT and an
    ''' UPDATE. It starts as "insert", so if Save is enabled by picking a car before any grid row is
    ''' chosen, the save creates a new record.
    ''' </summary>
    Dim currentOperation As String = "insert"
    ''' <summary>
    ''' Holds the ID of the record that Edit and Delete act on. A grid click sets it, and an insert
    ''' sets it to the newly generated ID, so Edit and Delete stay valid after a save.
    ''' </summary>
    Dim strExpId As String = ""
    ''' <summary>
    ''' This value is written into Business_ID on every insert. Updates never change it.
    ''' </summary>
    Dim strBusinessId As Object = "CRM001"
    ''' <summary>
    ''' Holds the last search text. Save and Delete pass it back to bindData so the grid keeps the
    ''' user's current filter after it refreshes.
    ''' </summary>
    Dim strSearch As String
    ''' <summary>
    ''' Slot 0 holds the delete confirmation text and slot 1 the save confirmation text.
    ''' LoadResource fills both, so it must run before Save or Delete is used.
    ''' </summary>
    Dim messages() As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Copies the calendar's Label1 text into the date box only when the dialog returns Yes. The
    ''' form is disposed explicitly because a form shown with ShowDialog is not disposed when it
    ''' closes.
    ''' </summary>
    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDate.Click
        Dim frm As New myCalendar
        If frm.ShowDialog(Me) = DialogResult.Yes Then
            txtDate.Text = frm.Label1.Text
        End If
        frm.Dispose()
    End Sub

    Private Sub btnCarNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarNumber.Click
        Dim frmCar As New frmFindCarNumber
        Dim rowindex As Int32
        Dim dsCarNumber As New DataSet

        objCon = New connect
        objCon.Query = "Select Car_Type,Car_Num_Plate from MST_CAR where Del_Flag = 'N'"
        frmCar.Owner = Me
        dsCarNumber = objCon.CRM_Find
        frmCar.dgCar.DataSource = dsCarNumber.Tables(0)
        ' Column 1 of the picker grid is Car_Num_Plate, following the column order of the query
        ' above. Save is enabled only once a row is actually chosen.
        If frmCar.ShowDialog(Me) = DialogResult.Yes Then
            rowindex = frmCar.dgCar.CurrentRowIndex
            If rowindex <> -1 Then
                txtNumPlate.Text = frmCar.dgCar.Item(rowindex, 1)
                btnSave.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs LoadResource before anything else so that the labels and the messages array are ready.
    ''' It then starts in the browse state, where only Insert is enabled, and lists every record
    ''' that is not deleted.
    ''' </summary>
    Private Sub frmExpense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        txtDate.Text = Date.Today.Date
        btnSave.Enabled = False
        btnEdit.Enabled = False
        btnInsert.Enabled = True
        btnDelete.Enabled = False
        bindData("ALL")
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from DTL_EXPENSE, always excluding rows whose Del_Flag is not 'N'. "ALL"
    ''' or "*" lists every such row. Any other text is narrowed by whichever search option is
    ''' checked. If no option is checked, only the Del_Flag filter applies.
    ''' </summary>
    Function bindData(ByVal search As String)
        If search = "ALL" Or search = "*" Then
            strQry = " SELECT Expns_ID as [Expense ID], Expns_Date as [Expense Date], Expns_Type as Type, " _
            & " Expns_Subtype as [Sub Type], Expns_Cost as Cost, DTL_EXPENSE.Car_Num_Plate as [Car Number], " _
            & "DTL_EXPENSE.Supplier, DTL_EXPENSE.Notes" _
            & " FROM DTL_EXPENSE where Del_Flag = 'N' "
        Else
            ' Doubles single quotes so that a search term such as O'Neil stays inside the LIKE
            ' string literal.
            search = Replace(search, "'", "''")
            strQry = " SELECT Expns_ID as [Expense ID], Expns_Date as [Expense Date], Expns_Type as Type, " _
            & " Expns_Subtype as [Sub Type], Expns_Cost as Cost, DTL_EXPENSE.Car_Num_Plate as [Car Number], " _
            & "DTL_EXPENSE.Supplier, DTL_EXPENSE.Notes" _
            & " FROM DTL_EXPENSE where Del_Flag = 'N' "
            If rbtnCarNumber.Checked Then
                strQry = strQry & " AND DTL_EXPENSE.Car_Num_Plate like '%" & search & "%'"
            End If
            ' The cost search is an exact match, not a LIKE. The text is parsed with the invariant
            ' culture. If it does not parse, no cost clause is added and every row that is not
            ' deleted is shown.
            If rbtnCost.Checked Then
                Dim cost As Decimal
                If Decimal.TryParse(Trim(search), NumberStyles.Number, CultureInfo.InvariantCulture, cost) Then
                    strQry = strQry & " AND Expns_Cost = " & cost.ToString(CultureInfo.InvariantCulture)
                End If
            End If
            If rbtnExpense.Checked Then
                strQry = strQry & " AND Expns_Type like '%" & search & "%'"
            End If
        End If

        objCon = New connect
        objCon.Query = strQry
        UnSelectRows(dgExpense)
        ds = New DataSet
        ds = objCon.CRM_Find
        ' The grid's column positions follow the aliases in the SELECT above. dgExpense_Click
        ' reads those columns by index, so reordering the SELECT means changing the indices there
        ' too.
        dgExpense.DataSource = ds.Tables(0)
    End Function

    ''' <summary>
    ''' Copies the clicked grid row into the edit controls using the SELECT column order: 0 ID, 1
    ''' date, 2 type, 3 sub type, 4 cost, 5 car, 6 supplier, 7 notes. A database null clears the
    ''' matching textbox. The record is left read-only until Edit is pressed.
    ''' </summary>
    Private Sub dgExpense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgExpense.Click
        Dim rowIndex As Int32
        Dim object1 As Control
        Dim radObject1 As New RadioButton
        Dim object2 As Control
        Dim radObject2 As New RadioButton

        ' An empty result set has no current row to read, so the click is ignored.
        If (ds.Tables(0).Rows.Count > 0) Then
            rowIndex = dgExpense.CurrentRowIndex
            strExpId = dgExpense.Item(rowIndex, 0)
            If Not IsDBNull(dgExpense.Item(rowIndex, 1)) Then
                txtDate.Text = dgExpense.Item(rowIndex, 1)
            Else
                txtDate.Clear()
            End If
            If Not IsDBNull(dgExpense.Item(rowIndex, 5)) Then
                txtNumPlate.Text = dgExpense.Item(rowIndex, 5)
            Else
                txtNumPlate.Clear()
            End If
            If Not IsDBNull(dgExpense.Item(rowIndex, 4)) Then
                txtValue.Text = dgExpense.Item(rowIndex, 4)
            Else
                txtValue.Clear()
            End If
            If Not IsDBNull(dgExpense.Item(rowIndex, 7)) Then
                txtDesc.Text = dgExpense.Item(rowIndex, 7)
            Else
                txtDesc.Clear()
            End If
            If Not IsDBNull(dgExpense.Item(rowIndex, 6)) Then
                txtSupplier.Text = dgExpense.Item(rowIndex, 6)
            Else
                txtSupplier.Clear()
            End If
            If Not IsDBNull(dgExpense.Item(rowIndex, 2)) Then
                ' Every control in gboxType is assigned to a RadioButton. A control of any other
                ' kind placed in that group box would throw an InvalidCastException here under
                ' Option Strict Off. If the type column is null, the type radios keep their
                ' previous state.
                For Each object1 In gboxType.Controls
                    radObject1 = object1
                    If radObject1.Text = dgExpense.Item(rowIndex, 2) Then
                        radObject1.Checked = True
                    Else
                        radObject1.Checked = False
                    End If
                Next
            End If 'Expense Type
            If Not IsDBNull(dgExpense.Item(rowIndex, 3)) Then
                ' Only the matching sub type is checked here. Radio buttons in the same container
                ' uncheck each other, so the earlier choice clears itself. A null sub type falls
                ' back to Other.
                For Each object2 In gboxSubType.Controls
                    radObject2 = object2
                    If radObject2.Text = dgExpense.Item(rowIndex, 3) Then
                        radObject2.Checked = True
                    End If
                Next
            Else
                rbtnOther.Checked = True
            End If 'Sub Type
            btnEdit.Enabled = True
            Editable(False)
            btnDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears every field and resets the radios to their first defaults. It switches to insert mode
    ''' and disables Edit and Delete, since no saved record is selected yet.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        btnSave.Enabled = True
        btnEdit.Enabled = False
        btnDelete.Enabled = False
        currentOperation = "insert"
        txtDate.Text = ""
        txtNumPlate.Text = ""
        txtDesc.Text = ""
        txtSupplier.Text = ""
        txtValue.Text = ""
        rbtnRepay.Checked = True
        rbtnOther.Checked = True
        Editable(True)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        btnSave.Enabled = True
        currentOperation = "edit"
        Editable(True)
    End Sub

    ''' <summary>
    ''' Validates the form, then builds an UPDATE or an INSERT depending on currentOperation. After
    ''' saving it refreshes the grid with the current search and returns to browse mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Apostrophes in free text are replaced with backticks so they cannot end the quoted SQL
        ' string literals built below. The visible text changes as well.
        txtDesc.Text = txtDesc.Text.Replace("'", "`")
        txtSupplier.Text = txtSupplier.Text.Replace("'", "`")

        Dim boolean1 As Boolean = False
        Dim strExpenseType As String
        Dim strSubType As String
        Dim errorMessage As String = ""
        Dim strQry1 As String
        strExpenseType = "" : strSubType = ""
        Dim radObject As New RadioButton
        ' The checks run in order, and only the first failing check's message is shown.
        If Trim(txtDate.Text) = "" Then
            errorMessage = "Select Expense Date"
        ElseIf Trim(txtNumPlate.Text) = "" Then
            errorMessage = "Select Car Number"
        ElseIf Trim(txtValue.Text) = "" Then
            errorMessage = "Enter Expense Cost"
        ElseIf Not CheckInput.isRational(txtValue.Text, 999999.99) Then
            errorMessage = "Enter a Valid Expense Cost"
        Else
            boolean1 = True
        End If

        Dim object1 As Control
        Dim object2 As Control
        ' Takes the first checked radio in each group. If none is checked, the type or sub type is
        ' saved as an empty string.
        For Each object1 In gboxType.Controls
            radObject = object1
            If radObject.Checked Then
                strExpenseType = radObject.Text
                Exit For
            End If
        Next
        Dim radObjectSub As New RadioButton
        For Each object2 In gboxSubType.Controls
            radObjectSub = object2
            If radObjectSub.Checked Then
                strSubType = radObjectSub.Text
                Exit For
            End If
        Next
        If boolean1 Then
            objCon = New connect
            If currentOperation = "edit" Then
                ' The date text is embedded inside a CDate call, so the database converts it from
                ' text. Blank supplier or notes are written as null, which means clearing a field
                ' also clears the stored value.
                strQry1 = "Update DTL_EXPENSE Set Expns_Date = CDate('" & txtDate.Text & "'), Expns_Type='" _
                & strExpenseType & "', Expns_Subtype = '" & strSubType & "', Expns_Cost = " & CostLiteral(txtValue.Text) _
                & ", Car_Num_Plate =  '" & txtNumPlate.Text & "' "
                If Trim(txtSupplier.Text) <> "" Then
                    strQry1 = strQry1 & ",Supplier = '" & txtSupplier.Text & "' "
                Else
                    strQry1 = strQry1 & ",Supplier =null"
                End If
                If Trim(txtDesc.Text) <> "" Then
                    strQry1 = strQry1 & ",Notes = '" & txtDesc.Text & "' "
                Else
                    strQry1 = strQry1 & ",Notes =null"
                End If
                strQry1 = strQry1 & " Where Expns_Id = '" & strExpId & "'"
            ElseIf currentOperation = "insert" Then
                Dim boolOperator As Boolean = False
                objCon = New connect
                ' Counts every row, including soft-deleted ones, so deleted records still advance
                ' the ID sequence and their IDs are not reused.
                objCon.Query = " Select Expns_Id from DTL_EXPENSE "
                Dim strExpnsId As String
                dsExpns = New DataSet
                dsExpns = objCon.CRM_Find
                strExpnsId = "EXP"
                strExpnsId = strExpnsId & IDString(dsExpns.Tables(0).Rows.Count, 6)
                strExpId = strExpnsId
                ' The optional Supplier and Notes columns are added under the same conditions as
                ' their values below. This keeps the column list and the value list aligned.
                ' Columns that are left out take the table's default.
                strQry1 = " insert into DTL_EXPENSE (Business_ID,Expns_Id,Expns_Date,Expns_Type,Expns_SubType, " _
                & " Expns_Cost,Car_Num_Plate"
                If Trim(txtSupplier.Text) <> "" Then
                    strQry1 = strQry1 & ",Supplier"
                End If
                If Trim(txtDesc.Text) <> "" Then
                    strQry1 = strQry1 & ",Notes"
                End If
                strQry1 = strQry1 & ") values ( '" & strBusinessId & "','" & strExpnsId & "',CDate('" & txtDate.Text _
                & "'), '" & strExpenseType & "','" & strSubType & "'," & CostLiteral(txtValue.Text) & ",'" _
                & txtNumPlate.Text & "' "
                If Trim(txtSupplier.Text) <> "" Then
                    strQry1 = strQry1 & ",'" & txtSupplier.Text & "'"
                End If
                If Trim(txtDesc.Text) <> "" Then
                    strQry1 = strQry1 & ",'" & txtDesc.Text & "'"
                End If
                strQry1 = strQry1 & ")"
            End If
            objCon.nonQuery = strQry1
            objCon.CRM_Save()
            MessageBox.Show(messages(1))
            ' Edit and Delete are re-enabled because strExpId now points at the record just saved.
            btnSave.Enabled = False
            bindData(strSearch)
            Editable(False)
            btnEdit.Enabled = True
            btnInsert.Enabled = True
            btnDelete.Enabled = True
        Else
            MessageBox.Show(errorMessage)
        End If

    End Sub
    ''' <summary>
    ''' Formats the cost with the invariant culture so the SQL literal always uses '.' as the
    ''' decimal point. For example, "1,234.50" parses as 1234.50 and is emitted as "1234.50".
    ''' </summary>
    Private Function CostLiteral(ByVal value As String) As String
        Return Decimal.Parse(Trim(value), NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Builds the numeric part of the next expense ID. It takes the last ID in sorted order, drops
    ''' its first three characters, and adds 1. It then pads with zeros. The loop adds digits -
    ''' strLen + 1 zeros, so with digits = 6 the number 12 becomes "0000012". When count is 0 the
    ''' result is "0000000".
    ''' </summary>
    Function IDString(ByVal count As Integer, ByVal digits As Integer)
        Dim idNumber As Integer = 0
        objCon = New connect
        ' IDs are sorted as text. The fixed padding width keeps text order equal to numeric order,
        ' so the row at count - 1 holds the largest number.
        objCon.Query = "SELECT expns_ID from DTL_EXPENSE ORDER BY expns_ID"
        Dim dsID As New DataSet()
        dsID = objCon.CRM_Find()
        Dim finalID As String
        Dim strLen As Integer
        If count = 0 Then
            strLen = 1
        Else
            ' Requires count to match the number of rows this query returns. Both queries read the
            ' whole table unfiltered, so the two counts agree.
            Dim strMaxID As String = dsID.Tables(0).Rows(count - 1)(0)
            strMaxID = strMaxID.Substring(3)
            idNumber = (Integer.Parse(strMaxID)) + 1
            strMaxID = idNumber.ToString
            strLen = strMaxID.Length
        End If
        Dim j As Integer

        ' If the new number has more than digits digits, the loop does not run and finalID stays
        ' Nothing. The Insert call below then fails.
        For j = strLen To digits
            finalID = finalID & "0"
        Next j

        finalID = finalID.Insert(finalID.Length, idNumber)
        IDString = finalID
    End Function
    ''' <summary>
    ''' Toggles the picker buttons and the free-text boxes together. The date and car number boxes
    ''' are not changed here; they are filled through the date and car picker buttons.
    ''' </summary>
    Function Editable(ByVal edit As Boolean)
        If edit Then
            btnDate.Enabled = edit
            btnCarNumber.Enabled = edit
            txtDesc.ReadOnly = Not (edit)
            txtSupplier.ReadOnly = Not (edit)
            txtValue.ReadOnly = Not (edit)
        Else
            btnDate.Enabled = edit
            btnCarNumber.Enabled = edit
            txtDesc.ReadOnly = Not (edit)
            txtSupplier.ReadOnly = Not (edit)
            txtValue.ReadOnly = Not (edit)
        End If
    End Function

    Private Sub rbtnSParts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSParts.CheckedChanged

    End Sub

    ''' <summary>
    ''' Soft-deletes the selected record by setting Del_Flag to 'Y'. The listing queries then hide
    ''' it, while ID generation still counts it. The default button is No (Button2).
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim boolean1 As Boolean = False
        If MessageBox.Show(messages(0), "Delete Operation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading) _
        = DialogResult.Yes Then
            objCon = New connect
            objCon.nonQuery = "UPDATE DTL_EXPENSE SET Del_Flag = 'Y' WHERE expns_ID = '" & strExpId & "' "
            objCon.CRM_Save()
            bindData(strSearch)
            ' The fields are cleared and Edit, Delete and Save are disabled because strExpId still
            ' holds the deleted record's ID.
            txtDate.Text = ""
            txtNumPlate.Text = ""
            txtDesc.Text = ""
            txtSupplier.Text = ""
            txtValue.Text = ""
            rbtnRepay.Checked = True
            rbtnOther.Checked = True
            btnDelete.Enabled = False
            btnEdit.Enabled = False
            btnSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the text even when it is empty, but an empty box does not refresh the grid. In cost
    ''' mode the grid refreshes only after the text passes CheckInput.isRational.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        strSearch = txtSearch.Text
        If txtSearch.Text <> "" Then
            If rbtnCost.Checked Then
                If CheckInput.isRational(txtSearch.Text, "999999.99") Then
                    bindData(txtSearch.Text)
                End If
            Else
                bindData(txtSearch.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the built-in default messages first, then overrides them and the control captions from
    ''' Strings.resources if that file exists.
    ''' </summary>
    Function LoadResource()
        ReDim messages(2)
        messages(0) = "Are You Sure ? Selected record will be deleted..."
        messages(1) = "Data Saved Successfully..."
        Dim int1 As Integer = TextToResource.Read("Strings")
        Dim resEnum As IDictionaryEnumerator
        If System.IO.File.Exists("Strings.resources") Then
            Dim de As DictionaryEntry
            Dim str1 As String
            Dim rsxr As New Resources.ResourceReader("Strings.resources")
            resEnum = rsxr.GetEnumerator
            For Each de In rsxr
                ' Keys are upper-cased before matching, so matching is case-insensitive. Keys that
                ' match no case are ignored.
                str1 = de.Key.ToString.ToUpper
                Select Case str1
                    Case "FRMEXPENSE"
                        Me.Text = de.Value.ToString
                    Case "BTNEDIT"
                        btnEdit.Text = de.Value.ToString
                    Case "BTNINSERT"
                        btnInsert.Text = de.Value.ToString
                    Case "BTNSAVE"
                        btnSave.Text = de.Value.ToString
                    Case "BTNDELETE"
                        btnDelete.Text = de.Value.ToString
                    Case "LBLSEARCH"
                        lblSearch.Text = de.Value.ToString
                    Case "LBLEXPDATE"
                        lblExpDate.Text = de.Value.ToString
                    Case "LBLCARNUM"
                        lblCarNum.Text = de.Value.ToString
                    Case "LBLCOSTVALUE"
                        lblCostValue.Text = de.Value.ToString
                    Case "LBLSUPPLIER"
                        lblSupplier.Text = de.Value.ToString
                    Case "LBLDESCRIPTION"
                        lblDescription.Text = de.Value.ToString
                    Case "GBOXOPTIONS"
                        gboxOptions.Text = de.Value.ToString
                    Case "RBTNCARNUMBER"
                        rbtnCarNumber.Text = de.Value.ToString
                    Case "RBTNEXPENSE"
                        rbtnExpense.Text = de.Value.ToString
                    Case "RBTNCOST"
                        rbtnCost.Text = de.Value.ToString
                    Case "RBTNREPAY"
                        rbtnRepay.Text = de.Value.ToString
                    Case "RBTNRTAX"
                        rbtnRTax.Text = de.Value.ToString
                    Case "RBTNDAMAGE"
                        rbtnDamage.Text = de.Value.ToString
                    Case "RBTNINS"
                        rbtnIns.Text = de.Value.ToString
                    Case "RBTNCARD"
                        rbtnCard.Text = de.Value.ToString
                    Case "RBTNSPARTS"
                        rbtnSParts.Text = de.Value.ToString
                    Case "RBTNLABOUR"
                        rbtnLabour.Text = de.Value.ToString
                    Case "RBTNOTHER"
                        rbtnOther.Text = de.Value.ToString
                    Case "GBOXTYPE"
                        gboxType.Text = de.Value.ToString
                    Case "GBOXSUBTYPE"
                        gboxSubType.Text = de.Value.ToString
                    Case "MSGDELETE5"
                        messages(0) = de.Value.ToString
                    Case "MSGSAVE"
                        messages(1) = de.Value.ToString
                End Select
            Next
            ' Closing the reader releases the resources file after all of its entries have been
            ' read.
            rsxr.Close()
        End If

    End Function
End Class
