' Runs the edit side of the vehicle-issue dialog. btnEdit and btnInsert copy the values on screen
' into shared str* fields and unlock the form, and btnRevert writes those copies back and locks it
' again, so Revert only has something to restore after one of them has run. currentOperation and
' currentCustomer record which mode and which kind of customer is active. Date, car-type and plate
' handlers check each other's fields or query the database through objCon. The two LostFocus
' handlers recompute the tax, total and due amounts from whichever price was typed, using the
' shared rates dblTax and dblLTax.
Imports System.Data.OleDb

Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form


    'Current Customer

    'Take row count as argument and determine number of digits required for the next ID
    Public Function IDString(ByVal count As Integer, ByVal digits As Integer)
        ' Builds the next ID's numeric part, zero-padded so it is digits+1 characters long, and
        ' stores the number in intRowCount. If count is 0 it starts at 1; for digits 4 that is
        ' four zeros plus "1", giving "00001". Otherwise it reads the first column of row count-1
        ' of ds.Tables(0), so that row must hold the latest ID.
        Dim str As String
        Dim startPosition As Integer
        If count = 0 Then
            startPosition = 1
            intRowCount = 1
        Else
            Dim substr As String
            substr = CType(ds.Tables(0).Rows(count - 1).Item(0), String)
            ' The first three characters are dropped and the rest must parse as an integer. For
            ' example, if the rest is "0042", the next number is 43, startPosition is 2, the loop
            ' adds three zeros, and the result is "00043".
            substr = substr.Substring(3)
            intRowCount = Integer.Parse(substr) + 1
            substr = intRowCount.ToString
            startPosition = substr.Length
        End If
        ' str starts as Nothing, and VB concatenation treats that as empty text, so the first "0"
        ' simply starts the string.
        For i As Integer = startPosition To digits
            str = str & "0"
        Next
        str = str.Insert(str.Length, intRowCount)
        Return str
    End Function

    'Code to launch Mycalendar middle man form to select DateTime for Start date of Vehicle hire
    Private Sub btnDtStart_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnDtStart.Click
        Dim frm As New myCalendar
        Dim result As DialogResult
        ' myCalendar signals a confirmed pick by returning DialogResult.Yes. Any other result
        ' leaves txtStart unchanged.
        result = frm.ShowDialog(Me)

        If (result = DialogResult.Yes) Then
            Me.txtStart.Text = frm.Label1.Text
        End If
        ' The chosen date is read from Label1 before the form is disposed. Writing it to txtStart
        ' fires txtStart_TextChanged, which checks it against the return date.
        frm.Dispose()

    End Sub

    'Code to launch Mycalendar middle man form to select DateTime for Return date of Vehicle
    Private Sub btnDtReturn_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnDtReturn.Click
        Dim frm As New myCalendar
        Dim result As DialogResult
        ' This works the same way as the start-date picker. Filling txtReturn fires
        ' txtReturn_TextChanged, which validates the date.
        result = frm.ShowDialog(Me)

        If (result = DialogResult.Yes) Then
            Me.txtReturn.Text = frm.Label1.Text
        End If
        frm.Dispose()
    End Sub

    'Code to Edit customer and contract details
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        txtReadonly(False)
        btnPreBooking.Enabled = True
        enableButtons(gboxBook_Dtl, True)
        currentOperation = "edit"
        Me.btnSave.Enabled = True
        Me.btnRevert.Enabled = True
        Me.btnEdit.Enabled = False
        Me.btnCustomer.Enabled = True
        ' These lines copy every shown value before anything is changed, so btnRevert can put the
        ' record back exactly as it was. strPartnrIDtemp keeps the partner ID that was current at
        ' this point.
        strCustName = Me.txtName.Text
        strStart = Me.txtStart.Text
        strEnd = Me.txtReturn.Text
        strdlvPlace = Me.txtDlvPlace.Text
        strReturn2 = Me.txtReturn2.Text
        strCarType = Me.cboxCarType.Text
        strNumPlate = Me.cboxNumPlate.Text
        strAgPrice = Me.txtAgPrice.Text
        strTax = Me.txtTax.Text
        strLTax = Me.txtLoclTax.Text
        strIns = Me.txtIns.Text
        strTotal = Me.txtTotal.Text
        strPriceInc = Me.txtPriceInc.Text
        strDeposit = Me.txtDeposit.Text
        strDue = Me.txtDue.Text
        strPartnrName = Me.cboxPartner.Text
        strPartnrIDtemp = strPartnrID
        BtnCustDetails.Enabled = True
        btnPayment.Enabled = True
        ' edit(False) runs last so the unlocked fields are shown in black rather than in the
        ' locked BurlyWood colour.
        edit(False)
    End Sub

    'Function to enable to disable textboxes to be readonly (write = True = readonly)
    Private Function edit(ByVal write As Boolean)
        txtName.ReadOnly = write
        If (write) Then
            txtName.BackColor = Color.White
            txtName.ForeColor = Color.BurlyWood
        Else
            txtName.BackColor = Color.White
            txtName.ForeColor = Color.Black
        End If

        txtAgPrice.ReadOnly = write
        txtIns.ReadOnly = write
        txtDlvPlace.ReadOnly = write
        Dim ctl As Control
        For Each ctl In gboxBook_Dtl.Controls
            If TypeOf ctl Is TextBox Then
                If (write) Then
                    ctl.BackColor = Color.White
                    ctl.ForeColor = Color.BurlyWood
                Else
                    ctl.BackColor = Color.White
                    ctl.ForeColor = Color.Black
                End If
            End If
        Next
        Dim ctl2 As Control
        For Each ctl2 In gboxPayments.Controls
            If TypeOf ctl2 Is TextBox Then
                If (write) Then
                    ' The three calculated payment boxes are told apart by control name, so
                    ' renaming any of them moves it into the typed-field colours.
                    If Not (ctl2.Name = "txtDue") And Not (ctl2.Name = "txtDeposit") And Not (ctl2.Name = "txtTotal") Then
                        ctl2.BackColor = Color.White
                        ctl2.ForeColor = Color.BurlyWood
                    Else
                        ctl2.BackColor = Color.White
                        ctl2.ForeColor = Color.Gray
                    End If
                Else
                    If Not (ctl2.Name = "txtDue") And Not (ctl2.Name = "txtDeposit") And Not (ctl2.Name = "txtTotal") Then
                        ctl2.BackColor = Color.White
                        ctl2.ForeColor = Color.Black
                    Else
                        ctl2.BackColor = Color.White
                        ctl2.ForeColor = Color.Blue
                    End If
                End If
            End If
        Next
        Me.btnDtStart.Enabled = Not write
        Me.btnDtReturn.Enabled = Not write
        Me.dtpTime.Enabled = Not write
        Me.cboxCarType.Enabled = Not write
        Me.cboxNumPlate.Enabled = Not write
        Me.cboxPartner.Enabled = Not write
        Me.cboxClass.Enabled = Not write
    End Function

    'Code to insert new customer and contract details. Clears all fields and adds new record in DB when Save button is clicked
    Private Sub btnInsert_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnInsert.Click


        ' The snapshot below is taken before the fields are cleared, so that reverting an insert
        ' brings back the record that was on screen before it.
        currentOperation = "insert"
        currentCustomer = "new"
        btnPreBooking.Enabled = True
        Me.txtReadonly(False)
        Me.enableButtons(gboxBook_Dtl, True)
        Me.btnRevert.Enabled = True
        Me.btnInsert.Enabled = False
        Me.btnEdit.Enabled = False
        Me.btnCustomer.Enabled = True
        Me.txtDlvPlace.ReadOnly = False
        Me.txtReturn2.ReadOnly = False

        strCustName = Me.txtName.Text
        strStart = Me.txtStart.Text
        strEnd = Me.txtReturn.Text
        strdlvPlace = Me.txtDlvPlace.Text
        strReturn2 = Me.txtReturn2.Text
        strCarType = Me.cboxCarType.Text
        strNumPlate = Me.cboxNumPlate.Text
        strAgPrice = Me.txtAgPrice.Text
        strTax = Me.txtTax.Text
        strLTax = Me.txtLoclTax.Text
        strIns = Me.txtIns.Text
        strTotal = Me.txtTotal.Text
        strPriceInc = Me.txtPriceInc.Text
        strDeposit = Me.txtDeposit.Text
        strPartnrName = Me.cboxPartner.Text
        strPartnrIDtemp = strPartnrID
        strDue = Me.txtDue.Text

        Me.txtName.Text = ""
        Me.txtStart.Text = ""
        Me.txtReturn.Text = ""
        Me.txtDlvPlace.Text = ""
        Me.txtReturn2.Text = ""
        Me.cboxCarType.Text = ""
        Me.cboxNumPlate.Text = ""
        ' SelectedIndex is set to -1 after the text is cleared. Both combo handlers skip their
        ' database queries when the index is -1, so clearing does not reload plates or car types.
        Me.cboxCarType.SelectedIndex = -1
        Me.cboxNumPlate.SelectedIndex = -1
        Me.txtAgPrice.Text = ""
        Me.txtTax.Text = ""
        Me.txtLoclTax.Text = ""
        Me.txtPriceInc.Text = ""
        Me.txtIns.Text = ""
        Me.txtTotal.Text = ""
        Me.txtDeposit.Text = ""
        Me.txtDue.Text = ""
        ' Clearing strContId means btnRevert will not re-enable Edit after this insert is
        ' abandoned.
        strCustID = ""
        strContId = ""
        chOldClass = Nothing
        edit(False)
    End Sub

    'Function to make all textboxes have equal readonly value
    Public Function txtReadonly(ByVal write As Boolean)
        txtName.ReadOnly = write
        txtDlvPlace.ReadOnly = write
        txtReturn2.ReadOnly = write
        txtAgPrice.ReadOnly = write
        txtIns.ReadOnly = write
        txtAgPrice.ReadOnly = write
        txtPriceInc.ReadOnly = write
        Me.cboxCarType.Enabled = Not write
        Me.cboxNumPlate.Enabled = Not write
        Me.cboxClass.Enabled = Not write
    End Function

    'Code to Revert previous steps done by user (Editing and Inserting) to original value
    Private Sub btnRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevert.Click
        Me.txtReadonly(True)
        btnPreBooking.Enabled = True
        Me.enableButtons(gboxBook_Dtl, False)
        currentOperation = "update"
        Me.btnSave.Enabled = False
        ' Edit is offered again only while a contract ID is loaded.
        If strContId <> "" Then Me.btnEdit.Enabled = True
        Me.btnRevert.Enabled = False
        Me.btnCustomer.Enabled = False
        Me.btnInsert.Enabled = True

        ' Restoring these values fires the TextChanged handlers again. The date checks re-run, and
        ' txtDue resets the Payment button caption.
        Me.txtName.Text = strCustName
        Me.txtStart.Text = strStart
        Me.txtReturn.Text = strEnd
        Me.txtDlvPlace.Text = strdlvPlace
        Me.txtReturn2.Text = strReturn2
        Me.cboxCarType.Text = strCarType
        Me.cboxNumPlate.Text = strNumPlate
        Me.txtAgPrice.Text = strAgPrice
        Me.txtTax.Text = strTax
        Me.txtLoclTax.Text = strLTax
        Me.txtIns.Text = strIns
        Me.txtTotal.Text = strTotal
        Me.txtPriceInc.Text = strPriceInc
        Me.txtDeposit.Text = strDeposit
        Me.cboxPartner.Text = strPartnrName
        Me.txtDue.Text = strDue
        Me.edit(True)

    End Sub

    'Code to check Text of Return date txtbox & generate message accordingly
    Private Sub txtReturn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReturn.TextChanged
        ' When txtStart is empty, dtStart keeps the default Date value, which is earlier than any
        ' real date, so every return date passes.
        Dim dtStart, dtEnd As Date
        If Me.txtReturn.Text <> "" Then
            If Me.txtStart.Text <> "" Then
                dtStart = CType(Me.txtStart.Text, Date)
            End If
            dtEnd = CType(Me.txtReturn.Text, Date)
            ' A return date earlier than the start date by one or more whole days gives a negative
            ' count, for example start 10 May and return 8 May gives -2. The return date is then
            ' rejected and cleared. Clearing fires this handler again with empty text, which does
            ' nothing.
            If DateDiff(DateInterval.Day, dtStart, dtEnd) < 0 Then
                MessageBox.Show(messages(14))
                Me.txtReturn.Text = ""
            End If
        End If
    End Sub

    'Code to check the Text of Start date tbxbox and generate message according
    Private Sub txtStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStart.TextChanged
        If Me.txtStart.Text <> "" Then
            If Me.txtReturn.Text <> "" Then
                Dim dtReturn As DateTime = DateTime.Parse(Me.txtReturn.Text)
                Dim dtStart As DateTime = DateTime.Parse(Me.txtStart.Text)
                dtReturn = DateTime.Parse(Me.txtReturn.Text)
                ' The difference is taken from return to start, so a positive value means the
                ' start falls after the return date, and the new start is cleared.
                If DateDiff(DateInterval.Day, dtReturn, dtStart) > 0 Then
                    Dim diff As Integer = CInt(DateDiff(DateInterval.Day, dtStart, dtReturn))
                    MessageBox.Show(messages(15))
                    Me.txtStart.Clear()
                End If
            End If
        End If
    End Sub

    'Code to check if the Index of the Combobox is not -1 and select item if index = 0 (i.e if theres only one record from DS DT)
    Private Sub cboxCarType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxCarType.SelectedIndexChanged
        ' Changes to index -1, such as the reset in btnInsert, are ignored. Any real car type
        ' reloads the plate list from MST_CAR, limited to rows whose Del_Flag is 'N'.
        If Me.cboxCarType.SelectedIndex <> -1 Then
            objCon = New connect()
            Dim dsCars As New DataSet
            ' Single quotes in the car type are doubled so that the value stays inside the SQL
            ' string literal.
            objCon.Query = "Select Car_Num_Plate From MST_CAR Where Del_Flag = 'N' and car_Type = '" & Replace(cboxCarType.Text, "'", "''") & "'"
            dsCars = objCon.CRM_Find

            Me.cboxNumPlate.DataSource = dsCars.Tables(0)
            Me.cboxNumPlate.DisplayMember = "Car_Num_Plate"
            If dsCars.Tables(0).Rows.Count > 0 Then
                ' The first plate is selected when at least one is found. The plate handler then
                ' looks up that plate's car type and writes it back.
                Me.cboxNumPlate.SelectedIndex = 0
            End If
        End If
    End Sub

    'Code to select Num_Plate from Combobox and do a Sql query and execute if the Index <> -1
    Private Sub cboxNumPlate_SelectedIndexChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cboxNumPlate.SelectedIndexChanged

        If Me.cboxNumPlate.SelectedIndex <> -1 Then
            objCon = New connect()
            Dim dsNumPlate As New DataSet
            ' This looks up the car type for the chosen plate without filtering on Del_Flag.
            objCon.Query = "Select Car_Type From MST_CAR Where Car_Num_Plate = '" & Replace(cboxNumPlate.Text, "'", "''") & "'"
            dsNumPlate = objCon.CRM_Find

            ' The car type text is set only when exactly one row matches. If no row or several
            ' rows match, cboxCarType keeps its current text.
            If dsNumPlate.Tables(0).Rows.Count = 1 Then
                Me.cboxCarType.Text = dsNumPlate.Tables(0).Rows(0).Item(0)
            End If

        End If
    End Sub

    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged

    End Sub

    'Code to Find the customer from input row from Findcustomer form and insert into textfields
    Private Sub btnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomer.Click
        objCon = New connect()
        ' Loads every customer whose Del_Flag is 'N'. The grid's columns follow this SELECT order,
        ' which the Item(i, 0..2) reads below rely on: 0 is the ID, 1 the name and 2 the phone.
        objCon.Query = "Select Cust_Id,Cust_Name,Cust_Phone,Cust_PassportNo,Cust_DrLicenseNo From CUSTOMER Where Del_Flag = 'N' "
        Dim dsCust As DataSet = objCon.CRM_Find
        Dim findFrm As New FindCustomer
        findFrm.dgCustomer.DataSource = dsCust.Tables(0)
        Dim result As DialogResult = findFrm.ShowDialog(Me)
        ' A customer is taken only when FindCustomer returns Yes and a grid row is current.
        ' Otherwise the form is left unchanged.
        If result = DialogResult.Yes Then
            Dim i As Integer = findFrm.dgCustomer.CurrentRowIndex
            If i <> -1 Then
                ' Choosing an existing customer marks currentCustomer as "old" and unlocks the
                ' form for saving. It does not change currentOperation.
                currentCustomer = "old"
                Me.txtReadonly(False)
                Me.enableButtons(gboxBook_Dtl, True)
                Me.btnSave.Enabled = True
                Me.btnEdit.Enabled = False
                Me.btnRevert.Enabled = True
                Me.BtnCustDetails.Enabled = True

                ' Each cell is copied only if it is not DBNull, so a missing value keeps the
                ' previous ID, phone or name.
                If Not IsDBNull(findFrm.dgCustomer.Item(i, 0)) Then
                    Me.lblCid.Text = findFrm.dgCustomer.Item(i, 0)
                    strCustID = Me.lblCid.Text
                End If
                If Not IsDBNull(findFrm.dgCustomer.Item(i, 2)) Then
                    strCustPhone = findFrm.dgCustomer.Item(i, 2)
                End If
                If Not IsDBNull(findFrm.dgCustomer.Item(i, 1)) Then
                    Me.txtName.Text = findFrm.dgCustomer.Item(i, 1)
                End If
            End If
        End If

    End Sub

    'Code to check if due is <0 then change btn_payment to Refund and vice versa
    Private Sub txtDue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDue.TextChanged
        ' Val returns 0 for empty or non-numeric text, so an empty due shows "Make Payments". Only
        ' a negative due shows the strbtnPayment caption.
        If Val(Me.txtDue.Text) < 0 Then
            Me.btnPayment.Text = strbtnPayment
        Else
            Me.btnPayment.Text = "Make Payments"
        End If
    End Sub

    Private Sub lblStartDt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStartDt.Click

    End Sub

    'Code to change textfeilds if the Price including tax has changed
    Private Sub txtPriceInc_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPriceInc.LostFocus
        ' Recalculation runs only when the box has text and the value differs from oldIncPrice.
        ' Text compared with Nothing is treated as an empty string.
        If txtPriceInc.Text <> Nothing And (oldIncPrice <> Val(txtPriceInc.Text)) Then
            ' The agreed price is worked back from the price including tax. With dblTax 10 and
            ' dblLTax 5, an inclusive price of 115 gives 115*100/115 = 100, so the tax is 10 and
            ' the local tax is 5.
            Me.txtAgPrice.Text = Math.Round((Val(txtPriceInc.Text) * 100) / (100 + dblTax + dblLTax), 2)
            Me.txtTax.Text = Math.Round(Val(Me.txtAgPrice.Text) * dblTax / 100, 2)
            Me.txtLoclTax.Text = Math.Round(Val(Me.txtAgPrice.Text) * dblLTax / 100, 2)
            ' The total is the typed inclusive price plus insurance, not the sum of the rounded
            ' parts. Continuing the example, insurance of 20 gives 135, and with a deposit of 50
            ' the due is 85.
            Me.txtTotal.Text = Val(Me.txtPriceInc.Text) + Val(Me.txtIns.Text)
            Me.txtDue.Text = Val(Me.txtTotal.Text) - Val(Me.txtDeposit.Text)
            Me.btnPayment.Enabled = True
            ' This uses <= 0, while txtDue_TextChanged uses < 0. A due of exactly 0 therefore ends
            ' with the strbtnPayment caption here, because this line runs after the TextChanged
            ' handler has already set "Make Payments".
            If Val(Me.txtDue.Text) <= 0 Then
                Me.btnPayment.Text = strbtnPayment
            Else
                Me.btnPayment.Text = "Make Payments"
            End If
        End If
    End Sub

    'Code to change textfields if the Agreed Price has changed
    Private Sub txtAgPrice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgPrice.LostFocus
        ' This is the forward direction of txtPriceInc_LostFocus. An agreed price of 100 with
        ' rates of 10 and 5 gives a tax of 10, a local tax of 5, and an inclusive price of 115.
        If txtAgPrice.Text <> Nothing And (oldAgPrice <> Val(txtAgPrice.Text)) Then
            Me.txtTax.Text = Math.Round(Val(Me.txtAgPrice.Text) * dblTax / 100, 2)
            Me.txtLoclTax.Text = Math.Round(Val(Me.txtAgPrice.Text) * dblLTax / 100, 2)
            Me.txtPriceInc.Text = Math.Round(Val(Me.txtAgPrice.Text) + Val(Me.txtTax.Text) + Val(Me.txtLoclTax.Text), 2)
            Me.txtTotal.Text = Val(Me.txtAgPrice.Text) + Val(Me.txtTax.Text) + Val(Me.txtLoclTax.Text) + Val(Me.txtIns.Text)
            Me.txtDue.Text = Val(Me.txtTotal.Text) - Val(Me.txtDeposit.Text)
            ' The partner commission is the rate's percentage of the agreed price. A rate of 12 on
            ' a price of 100 shows "12(12%)" after the strprtCommission label.
            lblPrtComsn.Text = strprtCommission & ": " & (dblPrtnrCommisnRate * Val(Me.txtAgPrice.Text) / 100).ToString & "(" & dblPrtnrCommisnRate & "%)"
            Me.btnPayment.Enabled = True
            If Val(Me.txtDue.Text) <= 0 Then
                Me.btnPayment.Text = strbtnPayment
            Else
                Me.btnPayment.Text = "Make Payments"
            End If
        End If
    End Sub

    'Code to pass params to Report
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        LoadAgreementResource()
        path = Application.ExecutablePath
        ' The path is split on "\" and rebuilt from every segment except the last, which removes
        ' the executable's file name. For C:\App\crm.exe this gives C:\App\, and appending below
        ' gives C:\App\\db_CRM.mdb.
        Dim strarr() As String = Split(path, "\")
        path = Nothing
        For i As Integer = 0 To strarr.GetUpperBound(0) - 1
            path = path & strarr(i) & "\"
        Next
        ' path is fully assigned here, before bindReport is called.
        path = path & "\db_CRM.mdb"

        'Calls internal Procedure for binding to report

        bindReport()

        'Create instance of frmReportViewer called frm (creates instance of viewer)
        Dim frm As New frmReportViewer
        'modifies title of frmReportViewer
        frm.Text = "Rental Management - " & Me.Text & " Report"
        'sets reportsource to existing and binded report
        frm.crv.ReportSource = rpt
        'Shows frRptViewer
        frm.Show()
    End Sub


End Class
