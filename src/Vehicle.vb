''' <summary>
''' Maintains vehicle records in MST_CAR through a form that loads a result set, steps through it,
''' and inserts or updates one car at a time. Vehicle_Load reads captions and messages, takes the
''' business id from MST_BUSINESS, and fills dsFind through bindVehicle. Find, Next and Prev then
''' copy the row at currentIndex into the text boxes. Insert and Edit unlock the fields through
''' Editable and enable and set currentOperation, which Save and Revert branch on. Save builds SQL
''' text from the boxes and afterwards reloads dsFind with the unfiltered query. Editable(True)
''' locks the boxes and Editable(False) unlocks them, so every return to browsing calls it with
''' True.
''' </summary>
Public Class Vehicle

    ''' <summary>
    ''' Connection helper, created anew before most queries. Callers either set Query and call
    ''' CRM_Find to get a DataSet, or set nonQuery and call CRM_Save.
    ''' </summary>
    Dim objCon As connect
    ''' <summary>
    ''' dsFind holds the rows the form browses: Next, Prev, Revert and Find read dsFind.Tables(0) at
    ''' currentIndex. ds receives the same results in bindVehicle and btnFind, and the
    ''' duplicate-plate lookups in Save.
    ''' </summary>
    Dim ds, dsFind As DataSet
    ''' <summary>
    ''' Business id written into inserts and into the update filter. Vehicle_Load replaces this
    ''' default with the first Business_Id in MST_BUSINESS when that row exists and is not null.
    ''' </summary>
    Dim strID As String = "CRM001"
    ''' <summary>
    ''' Zero-based row of dsFind.Tables(0) shown in the form. Next and Prev keep it within 0 to
    ''' Count-1, and Find sets it to the chosen row or to 0.
    ''' </summary>
    Dim currentIndex As Integer = 0
    ''' <summary>
    ''' Mode string holding "nothing", "insert" or "edit". Insert and Edit set it, and Save and
    ''' Revert branch on it and put it back to "nothing" when they finish. Comparisons are exact, so
    ''' any other spelling falls through every branch.
    ''' </summary>
    Dim currentOperation As String = "nothing"
    Dim carNumber As String = ""
    ''' <summary>
    ''' Plate as it stood when Edit was pressed. Save compares it with txtNumber to decide whether
    ''' to check for a duplicate, uses it in the UPDATE filter, and renames it in dependent tables
    ''' when the plate changed.
    ''' </summary>
    Dim carNumPlate As String = ""
    ''' <summary>
    ''' Texts for message boxes, read at indexes 0 to 8. LoadResource fills defaults and may
    ''' override them, so it must run before Save or Find shows a message.
    ''' </summary>
    Dim messages() As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each calendar button opens a myCalendar dialog and copies its Label1 text into the matching
    ''' date box only when the dialog returns Yes. Any other result leaves the box as it was.
    ''' </summary>
    Private Sub btnInsStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsStart.Click

        Dim mycal As New myCalendar
        If mycal.ShowDialog() = DialogResult.Yes Then
            ' The label text is stored as is and later placed between single quotes in the INSERT
            ' or UPDATE, so its format is exactly what the database receives.
            txtInsStart.Text = mycal.Label1.Text
        End If
        ' Dispose runs on both paths, so the modal dialog is released whether or not a date was
        ' picked.
        mycal.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the insurance end date, which Save writes to Insurance_End as a quoted literal, or as
    ''' null in edit mode when the box is blank.
    ''' </summary>
    Private Sub btnInsEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsEnd.Click

        Dim mycal As New myCalendar
        If mycal.ShowDialog() = DialogResult.Yes Then
            txtInsEnd.Text = mycal.Label1.Text
        End If
        mycal.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the purchase date, which Save writes to Dt_Purchase, quoted, or as null in edit mode
    ''' when blank.
    ''' </summary>
    Private Sub btnDtPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDtPurchase.Click

        Dim mycal As New myCalendar
        If mycal.ShowDialog() = DialogResult.Yes Then
            txtDtPurchase.Text = mycal.Label1.Text
        End If
        mycal.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the license date, which Save writes to Dt_License, quoted, or as null in edit mode
    ''' when blank.
    ''' </summary>
    Private Sub btnDtLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDtLicense.Click

        Dim mycal As New myCalendar
        If mycal.ShowDialog() = DialogResult.Yes Then
            txtDtLicense.Text = mycal.Label1.Text
        End If
        mycal.Dispose()

    End Sub

    ''' <summary>
    ''' Validates the boxes, then branches on currentOperation. Insert mode rejects an existing
    ''' plate and builds an INSERT. Edit mode checks a changed plate for duplicates, builds an
    ''' UPDATE keyed on the old plate, and renames that plate in three dependent tables. Any
    ''' exception is shown in full and leaves the form in its current mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim contr As Control
        ' Every single quote in a text box of the group becomes a backtick before any SQL is
        ' built, because the values are later placed between single quotes; for example O'Brien is
        ' saved as O`Brien. The change shows in the boxes and stays even if the save then fails.
        For Each contr In gboxVehDtl.Controls
            If TypeOf contr Is TextBox Then
                contr.Text = contr.Text.Replace("'", "`")
            End If
        Next

        Try
            Dim blnSave As Boolean = False
            Dim strErr As String = ""
            Dim strCmd As String = ""

            ' Checks run in order and the first failure picks the message, so with brand and
            ' number both empty only messages(3) is shown. The four numeric boxes go to
            ' CheckInput.isRational with an upper bound of 99999999.99 for amounts and 100 for the
            ' number of payments. blnSave becomes True only when every check passes.
            If Trim(txtBrand.Text) = "" Then
                strErr = messages(3)
            ElseIf Trim(txtNumber.Text) = "" Then
                strErr = messages(4)
            ElseIf CheckInput.isRational(txtDeposit.Text, 99999999.99) = False Then
                strErr = messages(5)
            ElseIf CheckInput.isRational(txtValue.Text, 99999999.99) = False Then
                strErr = messages(6)
            ElseIf CheckInput.isRational(txtValuePayment.Text, 99999999.99) = False Then
                strErr = messages(7)
            ElseIf CheckInput.isRational(txtNoPayment.Text, 100) = False Then
                strErr = messages(8)
            Else
                blnSave = True
            End If

            ' In insert mode the plate is looked up before strErr is examined, so a plate already
            ' in MST_CAR reports messages(1) even when other fields are invalid.
            If currentOperation = "insert" Then

                objCon = New connect
                ' The lookup is not limited to Business_ID, so a plate stored under any business
                ' counts as a duplicate.
                Dim strnQuery As String = "Select * From MST_CAR Where Car_Num_Plate = '" & txtNumber.Text & "' "
                objCon.Query = strnQuery
                ds = New DataSet
                ds = objCon.CRM_Find()

                ' Zero rows means the plate is free; the insert still needs blnSave from the
                ' validation above.
                If ds.Tables(0).Rows.Count = 0 Then

                    If blnSave Then
                        objCon = New connect
                        ' The column list here and the values list below are built by two parallel
                        ' chains with the same conditions in the same order. Any column added to
                        ' or reordered in one chain must be mirrored in the other, or values land
                        ' in the wrong columns. A blank box leaves its column out of the
                        ' statement.
                        strCmd = "Insert into MST_CAR (Business_ID,Car_Num_Plate,Car_Type"

                        If Trim(txtPower.Text) <> "" Then
                            strCmd = strCmd & ",Engn_Pwr"
                        End If

                        If Trim(txtValue.Text) <> "" Then
                            strCmd = strCmd & ",Cost"
                        End If

                        If Trim(txtDeposit.Text) <> "" Then
                            strCmd = strCmd & ",Deposit"
                        End If

                        If Trim(txtNoPayment.Text) <> "" Then
                            strCmd = strCmd & ",No_pmt"
                        End If

                        If Trim(txtValuePayment.Text) <> "" Then
                            strCmd = strCmd & ",Pay_Amt"
                        End If

                        If Trim(txtInsStart.Text) <> "" Then
                            strCmd = strCmd & ",Insurance_Start"
                        End If

                        If Trim(txtInsEnd.Text) <> "" Then
                            strCmd = strCmd & ",Insurance_End"
                        End If

                        If Trim(txtDtPurchase.Text) <> "" Then
                            strCmd = strCmd & ",Dt_Purchase"
                        End If

                        If Trim(txtDtLicense.Text) <> "" Then
                            strCmd = strCmd & ",Dt_License"
                        End If

                        ' Del_Flag is always the last column and closes the list. The values open
                        ' with strID, the plate and the brand, matching Business_ID, Car_Num_Plate
                        ' and Car_Type.
                        strCmd = strCmd & ",Del_Flag) Values ('" & strID & "','" & txtNumber.Text & "','" & txtBrand.Text & "'"

                        If Trim(txtPower.Text) <> "" Then
                            strCmd = strCmd & ",'" & txtPower.Text & "'"
                        End If

                        If Trim(txtValue.Text) <> "" Then
                            ' Cost, Deposit, No_pmt and Pay_Amt are written unquoted as numeric
                            ' literals, while engine power and the four dates are quoted; for
                            ' example a cost of 1500.5 adds ,1500.5.
                            strCmd = strCmd & "," & txtValue.Text & ""
                        End If

                        If Trim(txtDeposit.Text) <> "" Then
                            strCmd = strCmd & "," & txtDeposit.Text & ""
                        End If

                        If Trim(txtNoPayment.Text) <> "" Then
                            strCmd = strCmd & "," & txtNoPayment.Text & ""
                        End If

                        If Trim(txtValuePayment.Text) <> "" Then
                            strCmd = strCmd & "," & txtValuePayment.Text & ""
                        End If

                        If Trim(txtInsStart.Text) <> "" Then
                            strCmd = strCmd & ",'" & txtInsStart.Text & "'"
                        End If

                        If Trim(txtInsEnd.Text) <> "" Then
                            strCmd = strCmd & ",'" & txtInsEnd.Text & "'"
                        End If

                        If Trim(txtDtPurchase.Text) <> "" Then
                            strCmd = strCmd & ",'" & txtDtPurchase.Text & "'"
                        End If

                        If Trim(txtDtLicense.Text) <> "" Then
                            strCmd = strCmd & ",'" & txtDtLicense.Text & "'"
                        End If

                        ' Availability is stored inverted: a checked box writes 'N' and an
                        ' unchecked one 'Y'. The load paths map Flag "N" back to a checked box.
                        If cBoxAvailable.Checked = False Then
                            strCmd = strCmd & ",'Y'"
                        Else
                            strCmd = strCmd & ",'N'"
                        End If

                        strCmd = strCmd & ")"

                        ' Example: brand X, plate P1, only a cost of 100 filled in and the box
                        ' unchecked give Insert into MST_CAR
                        ' (Business_ID,Car_Num_Plate,Car_Type,Cost,Del_Flag) Values ('strID
                        ' value','P1','X',100,'Y').
                        objCon.nonQuery = strCmd
                        objCon.CRM_Save()

                        ' messages(0) is shown only after CRM_Save returns. An exception from it
                        ' jumps to the Catch and skips the reload and the mode reset.
                        MessageBox.Show(messages(0))

                        ' dsFind is refetched with the unfiltered query, so an earlier search
                        ' filter is dropped. currentIndex keeps its value and now points into the
                        ' full list, while the boxes still show the values just saved.
                        dsFind = New DataSet
                        objCon.Query = "Select Car_Num_Plate as [Car Number Plate],Car_Type as [Car Brand], Engn_Pwr as [Engine Power],Cost,Dt_Purchase as [Date of Purchase], Dt_License as [Date of License],Deposit,No_pmt as [No of Payments], Pay_Amt as [Payment Amount],Insurance_Start as [Insurance Start], Insurance_End as [Insurance End],Del_Flag as [Flag] from MST_CAR "
                        dsFind = objCon.CRM_Find()

                        ' Locks the boxes and re-enables browsing. Because currentOperation
                        ' returns to "nothing", a second Save click matches neither branch and
                        ' only runs validation.
                        Editable(gboxVehDtl, True)
                        btnEdit.Enabled = True
                        btnInsert.Enabled = True
                        btnNext.Enabled = True
                        btnPrev.Enabled = True
                        currentOperation = "nothing"
                        blnSave = False

                    Else
                        ' Validation failures surface only here, after the duplicate check has
                        ' passed. The form stays in insert mode so the user can correct the fields
                        ' and save again.
                        MsgBox(strErr)
                    End If
                Else
                    MessageBox.Show(messages(1))
                End If

            ElseIf currentOperation = "edit" Then

                ' blnfound stays False when the plate is unchanged, so keeping the same plate
                ' never runs the duplicate lookup.
                Dim blnfound As Boolean = False

                ' The trimmed box text is compared with the stored plate. Stored "AB1" and typed
                ' "AB1 " count as unchanged here, while the rename step further down compares the
                ' untrimmed text.
                If carNumPlate <> Trim(txtNumber.Text) Then
                    objCon = New connect
                    ds = New DataSet
                    objCon.Query = "Select * From MST_CAR Where Car_Num_Plate = '" & txtNumber.Text & "' "
                    ds = objCon.CRM_Find()
                    If ds.Tables(0).Rows.Count > 0 Then
                        blnfound = True
                    Else
                        blnfound = False
                    End If
                End If

                ' False covers two cases: the plate is unchanged, or it changed to a value not
                ' found in MST_CAR.
                If blnfound = False Then

                    If blnSave Then
                        objCon = New connect
                        ' Unlike the insert, every optional column is always listed, and a blank
                        ' box sets it to null. Clearing a field in edit mode therefore erases the
                        ' stored value.
                        strCmd = " UPDATE MST_CAR set Car_Num_Plate ='" & txtNumber.Text & "',Car_Type='" & txtBrand.Text & "' "

                        If Trim(txtPower.Text) <> "" Then
                            strCmd = strCmd & ",Engn_Pwr='" & txtPower.Text & "'"
                        Else
                            strCmd = strCmd & ",Engn_Pwr=null"
                        End If

                        If Trim(txtValue.Text) <> "" Then
                            strCmd = strCmd & ",Cost=" & txtValue.Text & ""
                        Else
                            strCmd = strCmd & ",Cost=null"
                        End If

                        If Trim(txtDeposit.Text) <> "" Then
                            strCmd = strCmd & ",Deposit = " & txtDeposit.Text & ""
                        Else
                            strCmd = strCmd & ",Deposit =null"
                        End If

                        If Trim(txtNoPayment.Text) <> "" Then
                            strCmd = strCmd & ",No_pmt= " & txtNoPayment.Text & ""
                        Else
                            strCmd = strCmd & ",No_pmt=null"
                        End If

                        If Trim(txtValuePayment.Text) <> "" Then
                            strCmd = strCmd & ",Pay_Amt= " & txtValuePayment.Text & ""
                        Else
                            strCmd = strCmd & ",Pay_Amt=null"
                        End If

                        If Trim(txtInsStart.Text) <> "" Then
                            strCmd = strCmd & ",Insurance_Start= '" & txtInsStart.Text & "' "
                        Else
                            strCmd = strCmd & ",Insurance_Start= null"
                        End If

                        If Trim(txtInsEnd.Text) <> "" Then
                            strCmd = strCmd & ",Insurance_End = '" & txtInsEnd.Text & "'"
                        Else
                            strCmd = strCmd & ",Insurance_End =null"
                        End If

                        If Trim(txtDtPurchase.Text) <> "" Then
                            strCmd = strCmd & ",Dt_Purchase = '" & txtDtPurchase.Text & "'"
                        Else
                            strCmd = strCmd & ",Dt_Purchase =null"
                        End If

                        If Trim(txtDtLicense.Text) <> "" Then
                            strCmd = strCmd & ",Dt_License = '" & txtDtLicense.Text & "'"
                        Else
                            strCmd = strCmd & ",Dt_License =null"
                        End If

                        If cBoxAvailable.Checked = False Then
                            strCmd = strCmd & ",Del_Flag ='Y'"
                        Else
                            strCmd = strCmd & ",Del_Flag ='N'"
                        End If

                        ' The row is found by the plate captured when Edit was pressed plus strID,
                        ' so a new plate in the SET part still updates the original row.
                        strCmd = strCmd & " where Car_Num_Plate = '" & carNumPlate & "' and Business_Id = '" & strID & "' "

                        objCon.nonQuery = strCmd
                        objCon.CRM_Save()

                        ' When the plate changed, the same objCon issues three updates that rename
                        ' the old plate to the new one in Contract, PAYMENT_DETAILS and
                        ' DTL_EXPENSE, so their rows keep pointing at this car. Each is a separate
                        ' CRM_Save after the MST_CAR update, and this method issues no rollback if
                        ' a later one throws.
                        If txtNumber.Text <> carNumPlate Then
                            objCon.nonQuery = "Update Contract set Car_Num_Plate= '" & txtNumber.Text & "'  Where Car_Num_Plate = '" & carNumPlate & "'"
                            objCon.CRM_Save()
                            objCon.nonQuery = " Update PAYMENT_DETAILS set Car_Num_Plate= '" & txtNumber.Text & "'  Where Car_Num_Plate = '" & carNumPlate & "'"
                            objCon.CRM_Save()
                            objCon.nonQuery = " Update DTL_EXPENSE set Car_Num_Plate= '" & txtNumber.Text & "'  Where Car_Num_Plate = '" & carNumPlate & "'"
                            objCon.CRM_Save()
                        End If

                        MessageBox.Show(messages(0))

                        ' As after an insert, dsFind is refetched unfiltered while currentIndex
                        ' keeps its value.
                        dsFind = New DataSet
                        objCon.Query = "Select Car_Num_Plate as [Car Number Plate],Car_Type as [Car Brand], Engn_Pwr as [Engine Power],Cost,Dt_Purchase as [Date of Purchase], Dt_License as [Date of License],Deposit,No_pmt as [No of Payments], Pay_Amt as [Payment Amount],Insurance_Start as [Insurance Start], Insurance_End as [Insurance End],Del_Flag as [Flag] from MST_CAR "
                        dsFind = objCon.CRM_Find()

                        Editable(gboxVehDtl, True)
                        btnEdit.Enabled = True
                        btnInsert.Enabled = True
                        btnNext.Enabled = True
                        btnPrev.Enabled = True

                        currentOperation = "nothing"
                        blnSave = False

                    Else
                        MsgBox(strErr)
                    End If
                Else
                    ' A changed plate that already exists stops the save with messages(1), and the
                    ' form stays in edit mode.
                    MsgBox(messages(1))
                End If


            End If

        Catch ex As Exception
            ' Any exception from the queries or from the code above shows its full text.
            ' currentOperation keeps its value, so the user can retry or use Revert.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Sets default message texts, then overrides captions and messages from Strings.resources when
    ''' that file exists in the working directory. Keys are upper-cased before matching, so
    ''' "btnSave" and "BTNSAVE" both set btnSave.Text, and keys with no Case are ignored. It is
    ''' declared as a Function but returns no value; Vehicle_Load calls it for its effects.
    ''' </summary>
    Function LoadResource()

        ' New String(10) creates 11 slots, 0 through 10. Only 0 to 8 get text, and those are the
        ' only indexes Save and Find read.
        messages = New String(10) {}

        messages(0) = "Data Saved Successfully..."
        messages(1) = "Duplicate Car Number!"
        messages(2) = "Records not Found!"
        messages(3) = "Enter Car Type"
        messages(4) = "Enter Car Number"
        messages(5) = "Enter a valid Deposit Amount"
        messages(6) = "Enter a valid Cost Price"
        messages(7) = "Enter a valid Payment Value"
        messages(8) = "Enter a valid No of Payments"

        Dim rls As Integer

        rls = TextToResource.Read("Strings")

        ' Without the file, every caption stays as the designer set it and the messages keep the
        ' defaults above.
        If System.IO.File.Exists("Strings.resources") Then
            Dim resource As New System.Resources.ResourceReader("Strings.resources")
            Dim enumerator As IDictionaryEnumerator = resource.GetEnumerator()

            Dim dictEntry As DictionaryEntry
            For Each dictEntry In resource
                Dim ctrl As String
                Dim value As String

                ' Upper-casing the key makes the match case-insensitive. The Select Case then
                ' compares against all-caps literals, so any new key added here must be written in
                ' capitals.
                ctrl = dictEntry.Key.ToString.ToUpper
                value = ctrl
                Select Case value
                    Case "TBVEHICLEDETAILS"
                        tbVehicleDetails.Text = dictEntry.Value.ToString()
                    Case "CBOXAVAILABLE"
                        cBoxAvailable.Text = dictEntry.Value.ToString()
                    Case "BTNEDIT"
                        btnEdit.Text = dictEntry.Value.ToString()
                    Case "BTNINSERT"
                        btnInsert.Text = dictEntry.Value.ToString()
                    Case "BTNREVERT"
                        btnRevert.Text = dictEntry.Value.ToString()
                    Case "BTNSAVE"
                        btnSave.Text = dictEntry.Value.ToString()
                    Case "BTNFIND"
                        btnFind.Text = dictEntry.Value.ToString()
                    Case "LBLCARTYPE"
                        lblCarType.Text = dictEntry.Value.ToString()
                    Case "LBLSEARCH"
                        lblSearch.Text = dictEntry.Value.ToString()
                    Case "LBLNUMBERPLATE"
                        lblNumberPlate.Text = dictEntry.Value.ToString()
                    Case "LBLENGINEPOW"
                        lblEnginePow.Text = dictEntry.Value.ToString()
                    Case "LBLCOST"
                        lblCost.Text = dictEntry.Value.ToString()
                    Case "LBLDEPOSIT"
                        lblDeposit.Text = dictEntry.Value.ToString()
                    Case "LBLNOOFPAYMENTS"
                        lblNoOfPayments.Text = dictEntry.Value.ToString()
                    Case "LBLPAYMENTVALUE"
                        lblPaymentValue.Text = dictEntry.Value.ToString()
                    Case "LBLINSSTDATE"
                        lblInsStDate.Text = dictEntry.Value.ToString()
                    Case "LBLINSENDATE"
                        lblInsEnDate.Text = dictEntry.Value.ToString()
                    Case "LBLDTPURCHASE"
                        lblDtPurchase.Text = dictEntry.Value.ToString()
                    Case "LBLDTLICENSE"
                        lblDtLicense.Text = dictEntry.Value.ToString()
                    ' MSG keys replace messages by index. The index each key maps to must agree
                    ' with where Save and Find read that message.
                    Case "MSGSAVE"
                        messages(0) = dictEntry.Value.ToString()
                    Case "MSGDUPLICATE"
                        messages(1) = dictEntry.Value.ToString()
                    Case "MSGNOTFOUND"
                        messages(2) = dictEntry.Value.ToString()
                    Case "MSGENTERCARTYPE"
                        messages(3) = dictEntry.Value.ToString()
                    Case "MSGENTERCARNUMBER"
                        messages(4) = dictEntry.Value.ToString()
                    Case "MSGVALIDDEPOSIT"
                        messages(5) = dictEntry.Value.ToString()
                    Case "MSGVALIDCOSTPRICE"
                        messages(6) = dictEntry.Value.ToString()
                    Case "MSGVALIDPAYMENT"
                        messages(7) = dictEntry.Value.ToString()
                    Case "MSGVALIDPAYMENTNO"
                        messages(8) = dictEntry.Value.ToString()
                End Select

            Next

            ' The reader is closed once every entry has been applied.
            resource.Close()
        End If

    End Function


    ''' <summary>
    ''' Order matters here. LoadResource runs first so messages is filled before any message box,
    ''' strID is resolved before a save can use it, and bindVehicle runs last with the browse state
    ''' already in place.
    ''' </summary>
    Private Sub Vehicle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadResource()

        objCon = New connect
        objCon.Query = "Select Business_Id from MST_BUSINESS"
        ds = New DataSet
        ds = objCon.CRM_Find()

        ' Only the first column of the first row is used. With no rows or a null value, strID
        ' keeps "CRM001".
        If ds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                strID = ds.Tables(0).Rows(0).Item(0)
            End If
        End If

        ' Editable(True) locks the text boxes and enable(False) disables Save and the four date
        ' buttons, so the form opens in browse mode. Next and Prev are turned off here, and
        ' bindVehicle turns them back on only when rows are found.
        Editable(gboxVehDtl, True)
        Me.enable(False)

        btnNext.Enabled = False
        btnPrev.Enabled = False
        btnEdit.Enabled = False
        btnRevert.Enabled = False

        ' "ALL" makes bindVehicle skip the filter and load every car.
        txtSearch.Text = "ALL"
        bindVehicle(txtSearch.Text)

    End Sub


#Region " Bind Vehicle "

    ''''''Description :Bind Vehicle''''''
    ''''''Parameter: Search Criteria ''''''
    ''''''Return: Nothing''''''

    Function bindVehicle(ByVal strSearch As String)
        ' Runs the browse query, filtered by strSearch unless it is "*" or "ALL" (trimmed, in any
        ' case), and shows the row at currentIndex. Filtering matches the start of either the
        ' plate or the brand.
        ds = New DataSet
        objCon = New connect

        objCon.Query = "Select Car_Num_Plate as [Car Number Plate],Car_Type as [Car Brand], Engn_Pwr as [Engine Power],Cost,Dt_Purchase as [Date of Purchase], Dt_License as [Date of License],Deposit,No_pmt as [No of Payments], Pay_Amt as [Payment Amount],Insurance_Start as [Insurance Start], Insurance_End as [Insurance End],Del_Flag as [Flag] from MST_CAR "

        ' "AB" adds where (car_num_Plate like 'AB%' OR Car_Type like 'AB%'), and o'n becomes
        ' 'o''n%' because each quote is doubled. " all " still counts as ALL because of Trim and
        ' UCase.
        If Not (Trim(strSearch) = "*") And Not (UCase(Trim(strSearch)) = "ALL") Then
            objCon.Query = objCon.Query & " where (car_num_Plate like '" & Replace(strSearch, "'", "''") & "%' OR Car_Type like '" & Replace(strSearch, "'", "''") & "%')"
        End If

        ' The same query runs twice, once into ds and once into dsFind. Only dsFind is read below
        ' and by the navigation handlers.
        ds = objCon.CRM_Find()

        dsFind = New DataSet
        dsFind = objCon.CRM_Find()
        ' With no rows nothing changes: boxes, buttons and currentIndex keep their state.
        ' currentIndex is used as is, so it must be below the row count when this runs; at load it
        ' is 0.
        If dsFind.Tables(0).Rows.Count > 0 Then

            btnEdit.Enabled = True

            ' A null column leaves its box untouched instead of clearing it, so these assignments
            ' rely on the boxes being empty beforehand, as they are at form load.
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")) Then
                txtNumber.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")) Then
                txtBrand.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")) Then
                txtPower.Text = dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Cost")) Then
                txtValue.Text = dsFind.Tables(0).Rows(currentIndex).Item("Cost")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Deposit")) Then
                txtDeposit.Text = dsFind.Tables(0).Rows(currentIndex).Item("Deposit")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("No of Payments")) Then
                txtNoPayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("No of Payments")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")) Then
                txtValuePayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")) Then
                txtInsStart.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")
            End If
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")) Then
                txtInsEnd.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of License")) Then
                txtDtLicense.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of License")
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")) Then
                txtDtPurchase.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")
            End If

            ' Flag "N" checks the box, any other non-null value unchecks it, and null leaves it as
            ' it was.
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Flag")) Then
                If dsFind.Tables(0).Rows(currentIndex).Item("Flag") = "N" Then
                    cBoxAvailable.Checked = True
                Else
                    cBoxAvailable.Checked = False
                End If
            End If

            btnNext.Enabled = True
            btnPrev.Enabled = True

            Editable(gboxVehDtl, True)
            btnEdit.Enabled = True

            ' carNumber records the plate now on display.
            carNumber = txtNumber.Text

        End If

    End Function

#End Region


#Region " Editable "

    ''''''Description : DataBound control''''''
    ''''''Parameter: GroupBox, Flag''''''
    ''''''Return: Nothing''''''

    Function Editable(ByVal container As GroupBox, ByVal edit As Boolean)

        ' The flag reads inverted. edit=True makes the boxes read-only, white with BurlyWood text
        ' and out of the tab order, which is browse mode. edit=False makes them writable with
        ' black text and tab stops. Only direct TextBox children of the group are touched, and the
        ' four date boxes are always skipped.
        Dim grpbox As New GroupBox
        grpbox = container

        Dim contrl As Control
        Dim txt As TextBox

        If edit = True Then

            For Each contrl In grpbox.Controls

                ' A new TextBox is created on each pass only to get the TextBox type for an exact
                ' type comparison, so a control derived from TextBox would not match.
                txt = New TextBox

                If contrl.GetType.Equals(txt.GetType) And (contrl.Name <> txtDtLicense.Name) And (contrl.Name <> txtDtPurchase.Name) And (contrl.Name <> txtInsEnd.Name) And (contrl.Name <> txtInsStart.Name) Then

                    txt = CType(contrl, TextBox)

                    txt.ReadOnly = True
                    txt.TabStop = False
                    txt.BackColor = System.Drawing.Color.White
                    txt.ForeColor = System.Drawing.Color.BurlyWood

                End If

            Next

        Else

            For Each contrl In grpbox.Controls

                txt = New TextBox

                If contrl.GetType.Equals(txt.GetType) And (contrl.Name <> txtDtLicense.Name) And (contrl.Name <> txtDtPurchase.Name) And (contrl.Name <> txtInsEnd.Name) And (contrl.Name <> txtInsStart.Name) Then

                    txt = CType(contrl, TextBox)

                    ' txtSearch is never unlocked by this branch. The locking branch has no such
                    ' exception, so it does lock txtSearch if that box sits in the group.
                    If UCase(txt.Name) <> UCase("txtSearch") Then

                        txt.ReadOnly = False
                        txt.BackColor = System.Drawing.Color.White
                        txt.ForeColor = System.Drawing.Color.Black
                        txt.TabStop = True

                    End If

                End If

            Next

        End If


    End Function

#End Region


    ''' <summary>
    ''' Unlocks the boxes and turns on Save and the date buttons. Navigation and Insert are disabled
    ''' so neither currentIndex nor the mode can change mid-edit, and Revert becomes the way out.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

        Editable(gboxVehDtl, False)
        btnEdit.Enabled = False

        btnPrev.Enabled = False
        btnNext.Enabled = False

        btnRevert.Enabled = True
        btnInsert.Enabled = False
        enable(True)
        currentOperation = "edit"
        ' Must be captured before the user can change the plate. Save uses it to find the row and
        ' to rename the plate in dependent tables.
        carNumPlate = txtNumber.Text
        txtBrand.Focus()

    End Sub

    ' Empties the text boxes of the vehicle details.
    Sub clearFields()
        ' Only direct TextBox children are emptied; cBoxAvailable keeps its checked state.
        For Each contrl As Control In gboxVehDtl.Controls
            If TypeOf contrl Is TextBox Then contrl.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' The boxes are emptied before they are unlocked, so the new record starts blank. Revert later
    ''' restores the row at currentIndex from dsFind.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click

        clearFields()

        txtBrand.Focus()

        Editable(gboxVehDtl, False)
        enable(True)
        currentOperation = "insert"
        btnRevert.Enabled = True
        btnInsert.Enabled = False

        btnEdit.Enabled = False

    End Sub


    ''' <summary>
    ''' Locks the boxes, disables Save and the date buttons, and in insert or edit mode empties the
    ''' boxes and reloads the row at currentIndex from dsFind. It then restores the buttons and sets
    ''' the mode to "nothing". In "nothing" mode only the locking and button resets run.
    ''' </summary>
    Private Sub btnRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevert.Click

        Editable(gboxVehDtl, True)
        enable(False)

        Dim contrl As Control
        Dim txt As TextBox
        ' a field the reloaded car leaves empty must not keep what was typed
        If currentOperation = "edit" Or currentOperation = "insert" Then clearFields()

        If currentOperation = "edit" Then

            ' dsFind must already be loaded. With zero rows the boxes stay empty after the clear.
            ' cBoxAvailable is not reloaded in either branch.
            If dsFind.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")) Then
                    txtNumber.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")) Then
                    txtBrand.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")) Then
                    txtPower.Text = dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Cost")) Then
                    txtValue.Text = dsFind.Tables(0).Rows(currentIndex).Item("Cost")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Deposit")) Then
                    txtDeposit.Text = dsFind.Tables(0).Rows(currentIndex).Item("Deposit")
                End If

                ' "No of payments" differs in case from the alias "No of Payments". DataRow lookup
                ' by column name falls back to case-insensitive matching when the name is unique,
                ' so both spellings reach the same column.
                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("No of payments")) Then
                    txtNoPayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("No of payments")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")) Then
                    txtValuePayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of License")) Then
                    txtDtLicense.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of License")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")) Then
                    txtDtPurchase.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")) Then
                    txtInsStart.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")) Then
                    txtInsEnd.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")
                End If

            End If

            Editable(gboxVehDtl, True)
            btnEdit.Enabled = True
            btnPrev.Enabled = True
            btnNext.Enabled = True

        ElseIf currentOperation = "insert" Then

            ' Before the reload, every TextBox in the group is set read-only, including the date
            ' boxes that Editable skips. Editable(True) afterwards gives the other boxes the
            ' browse look.
            For Each contrl In gboxVehDtl.Controls
                txt = New TextBox
                If contrl.GetType.Equals(txt.GetType) Then
                    txt = CType(contrl, TextBox)
                    txt.ReadOnly = True
                End If
            Next

            If dsFind.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")) Then
                    txtNumber.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")) Then
                    txtBrand.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")) Then
                    txtPower.Text = dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Cost")) Then
                    txtValue.Text = dsFind.Tables(0).Rows(currentIndex).Item("Cost")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Deposit")) Then
                    txtDeposit.Text = dsFind.Tables(0).Rows(currentIndex).Item("Deposit")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("No of payments")) Then
                    txtNoPayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("No of payments")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")) Then
                    txtValuePayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of License")) Then
                    txtDtLicense.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of License")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")) Then
                    txtDtPurchase.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")) Then
                    txtInsStart.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")
                End If

                If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")) Then
                    txtInsEnd.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")
                End If

            End If

            Editable(gboxVehDtl, True)

            btnEdit.Enabled = True

            btnPrev.Enabled = True
            btnNext.Enabled = True

        End If

        ' After an insert only Insert is re-enabled here, since the insert branch already turned
        ' Edit on. After an edit, or in "nothing" mode, both buttons are.
        If currentOperation = "insert" Then
            btnInsert.Enabled = True
        Else
            btnEdit.Enabled = True
            btnInsert.Enabled = True
        End If

        currentOperation = "nothing"

        btnRevert.Enabled = False

    End Sub

    ''' <summary>
    ''' An empty search box does nothing. Otherwise this runs the same query and filter rules as
    ''' bindVehicle and, when rows exist, shows VehicleSelect bound to dsFind.Tables(0).
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click

        If txtSearch.Text <> "" Then

            ds = New DataSet
            objCon = New connect

            objCon.Query = "Select Car_Num_Plate as [Car Number Plate],Car_Type as [Car Brand], Engn_Pwr as [Engine Power],Cost,Dt_Purchase as [Date of Purchase], Dt_License as [Date of License],Deposit,No_pmt as [No of Payments], Pay_Amt as [Payment Amount],Insurance_Start as [Insurance Start], Insurance_End as [Insurance End],Del_Flag as [Flag] from MST_CAR "

            If Not (Trim(txtSearch.Text) = "*") And Not (UCase(Trim(txtSearch.Text)) = "ALL") Then
                objCon.Query = objCon.Query & " where (car_num_Plate like '" & Replace(txtSearch.Text, "'", "''") & "%' OR Car_Type like '" & Replace(txtSearch.Text, "'", "''") & "%')"
            End If

            ds = objCon.CRM_Find()

            dsFind = New DataSet
            dsFind = objCon.CRM_Find()
            ' dsFind has already been replaced by the new result. With zero rows, messages(2) is
            ' shown and Next and Prev are disabled, and Next, Prev and Revert then find no row to
            ' load.
            If dsFind.Tables(0).Rows.Count > 0 Then

                Dim dlgSearch As New VehicleSelect
                dlgSearch.dgVehicleDtl.DataSource = dsFind.Tables(0)

                Dim retResult As Integer
                retResult = dlgSearch.ShowDialog(Me)
                ' Yes with a selected row loads that row and makes it currentIndex. Yes with
                ' CurrentRowIndex -1 changes nothing visible. Any other result loads row 0 and
                ' resets currentIndex to 0. For example, picking the third row gives selectedIndex
                ' 2, and Next then moves to row index 3.
                If retResult = DialogResult.Yes Then
                    Dim selectedIndex As Integer
                    selectedIndex = dlgSearch.dgVehicleDtl.CurrentRowIndex
                    If selectedIndex = -1 Then

                    Else
                        currentIndex = selectedIndex
                        btnEdit.Enabled = True
                        clearFields() ' a field the chosen car leaves empty must not keep the last car's value

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Car Number Plate")) Then
                            txtNumber.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Car Number Plate")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Car Brand")) Then
                            txtBrand.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Car Brand")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Engine Power")) Then
                            txtPower.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Engine Power")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Cost")) Then
                            txtValue.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Cost")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Deposit")) Then
                            txtDeposit.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Deposit")
                        End If


                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("No of Payments")) Then
                            txtNoPayment.Text = dsFind.Tables(0).Rows(selectedIndex).Item("No of Payments")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Payment Amount")) Then
                            txtValuePayment.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Payment Amount")
                        End If

                        ' currentIndex was set to selectedIndex above, so both name the same row.
                        If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")) Then
                            txtInsStart.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")) Then
                            txtInsEnd.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Date of License")) Then
                            txtDtLicense.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Date of License")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Date of Purchase")) Then
                            txtDtPurchase.Text = dsFind.Tables(0).Rows(selectedIndex).Item("Date of Purchase")
                        End If

                        If Not IsDBNull(dsFind.Tables(0).Rows(selectedIndex).Item("Flag")) Then
                            If dsFind.Tables(0).Rows(selectedIndex).Item("Flag") = "N" Then
                                cBoxAvailable.Checked = True
                            Else
                                cBoxAvailable.Checked = False
                            End If
                        End If


                        btnNext.Enabled = True
                        btnPrev.Enabled = True

                        Editable(gboxVehDtl, True)
                        btnEdit.Enabled = True

                        carNumber = txtNumber.Text

                    End If
                Else
                    ' The dialog was closed without Yes, so the first row of the result is shown
                    ' and becomes the navigation position.
                    btnEdit.Enabled = True

                    currentIndex = 0
                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Car Number Plate")) Then
                        txtNumber.Text = dsFind.Tables(0).Rows(0).Item("Car Number Plate")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Car Brand")) Then
                        txtBrand.Text = dsFind.Tables(0).Rows(0).Item("Car Brand")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Engine Power")) Then
                        txtPower.Text = dsFind.Tables(0).Rows(0).Item("Engine Power")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Cost")) Then
                        txtValue.Text = dsFind.Tables(0).Rows(0).Item("Cost")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Deposit")) Then
                        txtDeposit.Text = dsFind.Tables(0).Rows(0).Item("Deposit")
                    End If


                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("No of payments")) Then
                        txtNoPayment.Text = dsFind.Tables(0).Rows(0).Item("No of payments")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Payment Amount")) Then
                        txtValuePayment.Text = dsFind.Tables(0).Rows(0).Item("Payment Amount")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Insurance Start")) Then
                        txtInsStart.Text = dsFind.Tables(0).Rows(0).Item("Insurance Start")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Insurance End")) Then
                        txtInsEnd.Text = dsFind.Tables(0).Rows(0).Item("Insurance End")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Date of License")) Then
                        txtDtLicense.Text = dsFind.Tables(0).Rows(0).Item("Date of License")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Date of Purchase")) Then
                        txtDtPurchase.Text = dsFind.Tables(0).Rows(0).Item("Date of Purchase")
                    End If

                    If Not IsDBNull(dsFind.Tables(0).Rows(0).Item("Flag")) Then
                        If dsFind.Tables(0).Rows(0).Item("Flag") = "N" Then
                            cBoxAvailable.Checked = True
                        Else
                            cBoxAvailable.Checked = False
                        End If
                    End If

                    btnNext.Enabled = True
                    btnPrev.Enabled = True

                    Editable(gboxVehDtl, True)
                    btnEdit.Enabled = True

                    carNumber = txtNumber.Text
                End If


            Else
                MessageBox.Show(messages(2))
                btnNext.Enabled = False
                btnPrev.Enabled = False

            End If
        End If

    End Sub


    ''' <summary>
    ''' Moves one row forward when one exists. With 3 rows, index 1 moves to 2, and at index 2 the
    ''' test 2 &lt; 2 fails and nothing happens. Unlike bindVehicle, a null column clears its box
    ''' here, so no value carries over from the previous row.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Dim intMaxCnt As Integer
        intMaxCnt = dsFind.Tables(0).Rows.Count

        If intMaxCnt > 0 And currentIndex < intMaxCnt - 1 Then

            btnEdit.Enabled = True
            Editable(gboxVehDtl, True)
            currentIndex = currentIndex + 1

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")) Then
                txtNumber.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")
            Else
                txtNumber.Clear()
            End If


            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")) Then
                txtBrand.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")
            Else
                txtBrand.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")) Then
                txtPower.Text = dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")
            Else
                txtPower.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Cost")) Then
                txtValue.Text = dsFind.Tables(0).Rows(currentIndex).Item("Cost")
            Else
                txtValue.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Deposit")) Then
                txtDeposit.Text = dsFind.Tables(0).Rows(currentIndex).Item("Deposit")
            Else
                txtDeposit.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("No of Payments")) Then
                txtNoPayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("No of Payments")
            Else
                txtNoPayment.Clear()
            End If


            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")) Then
                txtValuePayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")
            Else
                txtValuePayment.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of License")) Then
                txtDtLicense.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of License")
            Else
                txtDtLicense.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")) Then
                txtDtPurchase.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")
            Else
                txtDtPurchase.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")) Then
                txtInsStart.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")
            Else
                txtInsStart.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")) Then
                txtInsEnd.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")
            Else
                txtInsEnd.Clear()
            End If

            ' A null Flag leaves the checkbox as the previous row set it.
            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Flag")) Then
                If dsFind.Tables(0).Rows(currentIndex).Item("Flag") = "N" Then
                    cBoxAvailable.Checked = True
                Else
                    cBoxAvailable.Checked = False
                End If
            End If

            carNumber = txtNumber.Text

        End If

    End Sub


    ''' <summary>
    ''' Moves one row back when currentIndex is above 0. Index 2 moves to 1, and at index 0 nothing
    ''' happens. Null columns clear their boxes, as in Next.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        Dim intMaxCnt As Integer
        intMaxCnt = dsFind.Tables(0).Rows.Count

        If intMaxCnt > 0 And currentIndex > 0 Then

            btnEdit.Enabled = True
            Editable(gboxVehDtl, True)
            currentIndex = currentIndex - 1

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")) Then
                txtNumber.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Number Plate")
            Else
                txtNumber.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")) Then
                txtBrand.Text = dsFind.Tables(0).Rows(currentIndex).Item("Car Brand")
            Else
                txtBrand.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")) Then
                txtPower.Text = dsFind.Tables(0).Rows(currentIndex).Item("Engine Power")
            Else
                txtPower.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Cost")) Then
                txtValue.Text = dsFind.Tables(0).Rows(currentIndex).Item("Cost")
            Else
                txtValue.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Deposit")) Then
                txtDeposit.Text = dsFind.Tables(0).Rows(currentIndex).Item("Deposit")
            Else
                txtDeposit.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("No of Payments")) Then
                txtNoPayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("No of Payments")
            Else
                txtNoPayment.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")) Then
                txtValuePayment.Text = dsFind.Tables(0).Rows(currentIndex).Item("Payment Amount")
            Else
                txtValuePayment.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of License")) Then
                txtDtLicense.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of License")
            Else
                txtDtLicense.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")) Then
                txtDtPurchase.Text = dsFind.Tables(0).Rows(currentIndex).Item("Date of Purchase")
            Else
                txtDtPurchase.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")) Then
                txtInsStart.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance Start")
            Else
                txtInsStart.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")) Then
                txtInsEnd.Text = dsFind.Tables(0).Rows(currentIndex).Item("Insurance End")
            Else
                txtInsEnd.Clear()
            End If

            If Not IsDBNull(dsFind.Tables(0).Rows(currentIndex).Item("Flag")) Then
                If dsFind.Tables(0).Rows(currentIndex).Item("Flag") = "N" Then
                    cBoxAvailable.Checked = True
                Else
                    cBoxAvailable.Checked = False
                End If
            End If

            carNumber = txtNumber.Text

        End If

    End Sub


    ''' <summary>
    ''' Turns Save and the four calendar buttons on or off together. Editable never changes the date
    ''' boxes, so in this code the calendar buttons are what write into them.
    ''' </summary>
    Function enable(ByVal flg As Boolean)

        btnSave.Enabled = flg

        btnInsStart.Enabled = flg
        btnInsEnd.Enabled = flg

        btnDtLicense.Enabled = flg
        btnDtPurchase.Enabled = flg

    End Function


    ''' <summary>
    ''' While editing, focusing the plate box copies its current text into carNumber. Save works
    ''' from carNumPlate instead, which was set when Edit was pressed.
    ''' </summary>
    Private Sub txtNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumber.GotFocus

        If currentOperation = "edit" Then
            carNumber = txtNumber.Text
        End If

    End Sub

End Class
