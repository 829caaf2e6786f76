' Fills the vehicle-issue dialog from the customer's existing contract or, if there is none, from
' the customer's pre-booking, and keeps the charge fields in step as deposit and insurance change.
' bindBooking clears the booking and payment boxes, then looks for an undeleted contract for the
' customer in lblCid and the current business. If it finds one, it marks the customer "old" and
' copies the stored values. Otherwise it marks the customer "new" and works out tax, total and due
' from the pre-booking's agreed price. The payment click handler reloads the saved totals for
' strContId, opens frmPay and applies what it returns to txtDeposit, whose TextChanged handler
' then recalculates the due. Shared fields such as strContId, strCustID, strPartnrID and
' dblPrtnrCommisnRate are set by bindBooking and read by the payment code.
Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form

#Region " bind Booking "
    ''' <summary>
    ''' Declared as a Function but never assigns a result, so callers use it only for its effects on
    ''' the form's controls and fields.
    ''' </summary>
    Public Function bindBooking()
        Dim ctl As Control
        Dim txt As TextBox
        Dim control As Control
        Dim txtBox As TextBox
        Dim Booked As Integer
        ' Clearing first stops values from a previous customer staying in boxes that the found row
        ' does not refill. Only direct children of the two group boxes are reached.
        For Each ctl In gboxBook_Dtl.Controls
            If TypeOf ctl Is TextBox Then
                txt = CType(ctl, TextBox)
                txt.Text = ""
            End If
        Next
        For Each control In gboxPayments.Controls
            If TypeOf control Is TextBox Then
                txtBox = CType(control, TextBox)
                txtBox.Text = ""
            End If
        Next

        objCon = New RentalManagement.connect
        ds = New DataSet
        ' Single quotes are doubled so that IDs containing an apostrophe stay inside the SQL
        ' literal. The inner join drops contracts whose plate has no MST_Car row. Only the first
        ' returned row is used later.
        objCon.Query = "Select cont.business_id,Cont_Id,cont.Cust_ID,cont.Car_Num_Plate,Cont_Start,Cont_End,Place_returned, " & _
                                           "Time_Returned,Ag_Price,Insurance,Tax,Local_Tax,Deposite,deposite_Type,Total_Charge,Net_Due_Charge,  " & _
                                           "prtnr_ID,prtnr_commisn,car.Car_Type from Contract cont, MST_Car car where cont.Car_Num_Plate= car.Car_Num_Plate and  cont.Business_Id = '" & Replace(strBusinessID, "'", "''") & _
                                           "' and cont.Del_Flag = 'N' and cont.Cust_Id = '" & Replace(Me.lblCid.Text, "'", "''") & "' "

        ds = New DataSet()
        ds = objCon.CRM_Find

        If ds.Tables(0).Rows.Count > 0 Then
            Booked = ds.Tables(0).Columns.Count
            currentCustomer = "old"
            btnEdit.Enabled = True
            If Not IsDBNull(ds.Tables(0).Rows(0)("prtnr_ID")) Then
                Dim x As Integer
                ' Partner combo items must carry the partner ID in characters 2 to 7, because
                ' Substring(1, 6) throws on any item shorter than seven characters. The first item
                ' whose slice equals the stored prtnr_ID is selected.
                For x = 0 To cboxPartner.Items.Count - 1
                    Dim parID As Object = cboxPartner.Items.Item(x)
                    Dim strArray As String = parID.Substring(1, 6)
                    If strArray = ds.Tables(0).Rows(0)("prtnr_ID") Then
                        cboxPartner.SelectedIndex = x
                        Exit For
                    End If
                Next
                ' The partner must have a row in MST_PARTNER, since the first row is read without
                ' checking the count. A null commission counts as a rate of 0.
                Dim dsP As New DataSet
                objCon = New connect
                Me.strPartnrID = ds.Tables(0).Rows(0)("prtnr_ID")
                objCon.Query = " Select prtnr_commisn from MST_PARTNER where prtnr_ID = '" & Replace(Me.strPartnrID, "'", "''") & "' "
                dsP = objCon.CRM_Find()
                If Not IsDBNull(dsP.Tables(0).Rows(0).Item(0)) Then
                    Me.dblPrtnrCommisnRate = CDbl(dsP.Tables(0).Rows(0).Item(0))
                Else
                    Me.dblPrtnrCommisnRate = 0.0
                End If
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Cont_Id")) Then
                strContId = ds.Tables(0).Rows(0)("Cont_Id")
                lblConId.Text = strContId
                ' chOldClass keeps only the first character of the contract ID.
                chOldClass = CChar(lblConId.Text.Substring(0, 1))
            End If
            Dim i As Integer = ds.Tables(0).Rows.Count

            If Not IsDBNull(ds.Tables(0).Rows(0)("Car_Type")) Then
                Me.cboxCarType.Text = ds.Tables(0).Rows(0)("Car_type")
            Else
                cboxCarType.SelectedIndex = -1
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Car_Num_Plate")) Then
                Me.cboxNumPlate.Text = ds.Tables(0).Rows(0)("Car_Num_Plate")
            Else
                cboxNumPlate.SelectedIndex = -1
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Cont_start")) Then
                ' The value passes through CDate before it becomes text, so the box shows it in
                ' the current culture's date format.
                txtStart.Text = CDate(ds.Tables(0).Rows(0)("Cont_start"))
            Else
                txtStart.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Cont_End")) Then
                txtReturn.Text = CDate(ds.Tables(0).Rows(0)("Cont_End"))
            Else
                txtReturn.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Place_Returned")) Then
                txtDlvPlace.Text = ds.Tables(0).Rows(0)("Place_Returned")
            Else
                txtDlvPlace.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("time_returned")) Then
                ' There is no else branch, so a null return time leaves dtpTime at whatever value
                ' it already had.
                dtpTime.Value = ds.Tables(0).Rows(0)("time_returned")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Ag_Price")) Then
                txtAgPrice.Text = ds.Tables(0).Rows(0)("Ag_Price")
            Else
                ' A missing agreed price also clears the deposit. If Deposite is not null, the
                ' deposit is filled again further down.
                txtAgPrice.Clear()
                txtDeposit.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Insurance")) Then
                txtIns.Text = ds.Tables(0).Rows(0)("Insurance")
            Else
                txtIns.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Tax")) Then
                txtTax.Text = ds.Tables(0).Rows(0)("Tax")
            Else
                txtTax.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Local_Tax")) Then
                txtLoclTax.Text = ds.Tables(0).Rows(0)("Local_Tax")
            Else
                txtLoclTax.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Deposite")) Then
                txtDeposit.Text = ds.Tables(0).Rows(0)("Deposite")

            Else
                txtDeposit.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Deposite_Type")) Then
                ' A null deposit type falls back to "CASH".
                strDepType = ds.Tables(0).Rows(0)("Deposite_Type")
            Else : strDepType = "CASH"
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Total_Charge")) Then
                txtTotal.Text = ds.Tables(0).Rows(0)("Total_Charge")
            Else
                txtTotal.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Net_Due_Charge")) Then
                txtDue.Text = ds.Tables(0).Rows(0)("Net_Due_Charge")
            Else
                txtDue.Clear()
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Cont_Id")) Then
                strContId = ds.Tables(0).Rows(0)("Cont_Id")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("Cust_Id")) Then
                strCustID = ds.Tables(0).Rows(0)("Cust_Id")
            End If
            ' This always matches the filter value used in the query, because rows are selected by
            ' this business ID.
            If Not IsDBNull(ds.Tables(0).Rows(0)("Business_Id")) Then
                strBusinessID = ds.Tables(0).Rows(0)("Business_Id")
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)("prtnr_commisn")) Then
                ' Shows the commission amount stored on the contract, with the rate from the
                ' MST_PARTNER lookup in brackets. If prtnr_ID was null, the rate is left from
                ' earlier.
                lblPrtComsn.Text = strprtCommission + ": " & ds.Tables(0).Rows(0)("prtnr_commisn") & "(" & dblPrtnrCommisnRate & "%)"
            Else
                lblPrtComsn.Text = strprtCommission + ": " & 0
            End If
        Else
            'takes the information from the  booking 
            'data only first time
            currentCustomer = "new"
            ' This branch looks up the customer by the strCustID field, not lblCid, so that field
            ' must already hold the customer. objCon is still the connection object created above.
            objCon.Query = " Select PreBook_Id from Customer where Cust_Id = '" & Replace(strCustID, "'", "''") & "'"
            ds = New DataSet
            ds = objCon.CRM_Find

            If ds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(0).Rows(0)("PreBook_Id")) Then
                    ' A null PreBook_Id leaves strPreBookID at its previous value, so the next
                    ' query may match an earlier pre-booking.
                    Me.strPreBookID = ds.Tables(0).Rows(0)("PreBook_Id")
                End If
                ' Delivery_Time is aliased with a space, which is why it is later read by the name
                ' "Delivery Time".
                objCon.Query = "Select Car_type,PreBook_Start,PreBook_End,AgPrice_Period,Delivery_Place, " & _
                "Delivery_Time as [Delivery Time],prtnr_ID from PRE_BOOKING  Where Cust_ID = '" & Replace(Me.strCustID, "'", "''") & _
                "' and Business_ID = '" & Replace(strBusinessID, "'", "''") & "' and  PreBook_ID = '" & Replace(Me.strPreBookID, "'", "''") & "' "
                Dim dsPre As New DataSet
                dsPre = objCon.CRM_Find
                If dsPre.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("prtnr_ID")) Then
                        Dim i As Integer
                        For i = 0 To cboxPartner.Items.Count - 1
                            Dim parID As String = cboxPartner.Items.Item(i)
                            Dim strArray As String = parID.Substring(1, 6)
                            If strArray = dsPre.Tables(0).Rows(0)("prtnr_ID") Then
                                cboxPartner.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        If Not IsDBNull(dsPre.Tables(0).Rows(0)("prtnr_ID")) Then
                            strPartnrID = dsPre.Tables(0).Rows(0)("prtnr_ID")
                        End If
                        Dim dsP As New DataSet
                        objCon = New connect
                        objCon.Query = " Select prtnr_Name,prtnr_Commisn from MST_PARTNER where prtnr_ID = '" & Replace(Me.strPartnrID, "'", "''") & "' "
                        dsP = objCon.CRM_Find()
                        If dsP.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(dsP.Tables(0).Rows(0).Item(1)) Then
                                Me.dblPrtnrCommisnRate = CDbl(dsP.Tables(0).Rows(0).Item(1))
                            Else
                                Me.dblPrtnrCommisnRate = 0.0
                            End If
                        End If
                    End If

                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("Car_type")) Then
                        Me.cboxCarType.Text = dsPre.Tables(0).Rows(0)("Car_type")
                    Else
                        cboxCarType.SelectedIndex = -1
                    End If
                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("PreBook_Start")) Then
                        txtStart.Text = dsPre.Tables(0).Rows(0)("PreBook_Start")
                    Else
                        txtStart.Clear()
                    End If
                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("PreBook_End")) Then
                        txtReturn.Text = dsPre.Tables(0).Rows(0)("PreBook_End")
                    Else
                        txtReturn.Clear()
                    End If
                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("Delivery_Place")) Then
                        txtDlvPlace.Text = dsPre.Tables(0).Rows(0)("Delivery_Place")
                    Else : txtDlvPlace.Clear()
                    End If
                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("Delivery Time")) Then
                        dtpTime.Value = dsPre.Tables(0).Rows(0)("Delivery Time")
                    End If
                    If Not IsDBNull(dsPre.Tables(0).Rows(0)("AgPrice_Period")) Then
                        txtAgPrice.Text = dsPre.Tables(0).Rows(0)("AgPrice_Period")
                        ' Example: agreed price 100, dblTax 10 and dblLTax 2 give tax 10, local
                        ' tax 2 and price incl. 112. Insurance and deposit were cleared at the
                        ' start and count as 0, so total is 112 and due is 112.
                        txtTax.Text = Math.Round((Val(txtAgPrice.Text) * dblTax / 100), 2)
                        txtLoclTax.Text = Math.Round((Val(txtAgPrice.Text) * dblLTax / 100), 2)
                        txtPriceInc.Text = Math.Round(Val(txtAgPrice.Text) + Val(txtTax.Text) + Val(txtLoclTax.Text), 2)
                        txtTotal.Text = Val(txtAgPrice.Text) + Val(txtTax.Text) + Val(txtLoclTax.Text) + Val(txtIns.Text)
                        txtDue.Text = Val(txtTotal.Text) - Val(txtDeposit.Text)
                        ' Commission is the agreed price times the rate over 100. For example, 100
                        ' at 5% gives "…: 5(5%)".
                        lblPrtComsn.Text = strprtCommission & ": " & ((Val(txtAgPrice.Text) * dblPrtnrCommisnRate) / 100).ToString() & "(" & CStr(dblPrtnrCommisnRate) & "%)"
                        btnPayment.Enabled = True
                        ' A due of zero or less (paid in full or overpaid) puts the strbtnPayment
                        ' text on the button. A positive due puts "Make Payments" on it.
                        If Val(txtDue.Text) <= 0 Then
                            btnPayment.Text = strbtnPayment
                        Else
                            btnPayment.Text = "Make Payments"
                        End If
                    Else
                        ' Without an agreed price, tax, total and due stay empty from the clearing
                        ' at the top.
                        txtAgPrice.Clear()
                        txtDeposit.Clear()
                    End If

                End If
            End If

        End If
    End Function
#End Region
#Region " Payment "
    Private Sub btnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment.Click
        Dim frmPayment As New frmPay
        Dim result As DialogResult

        objCon = New connect
        ' Reads the saved figures from the database instead of the form, so deposit2 reflects what
        ' is stored. If no row matches, total2, deposit2 and due2 keep their previous values.
        objCon.Query = "Select Total_Charge,deposite,Net_Due_Charge from CONTRACT Where Cont_ID = '" & Replace(strContId, "'", "''") & "'"
        Dim dsdnt As New DataSet()
        dsdnt = objCon.CRM_Find
        If dsdnt.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(dsdnt.Tables(0).Rows(0).Item(0)) Then
                total2 = CDbl(dsdnt.Tables(0).Rows(0).Item(0))
            Else
                total2 = 0.0
            End If
            If Not IsDBNull(dsdnt.Tables(0).Rows(0).Item(1)) Then
                deposit2 = CDbl(dsdnt.Tables(0).Rows(0).Item(1))
            Else
                deposit2 = 0.0
            End If
            If Not IsDBNull(dsdnt.Tables(0).Rows(0).Item(2)) Then
                due2 = CDbl(dsdnt.Tables(0).Rows(0).Item(2))
            Else
                due2 = 0.0
            End If
        End If

        ' PAYMENT_DETAILS rows are tied to the contract through Pay_ID, so this lists the payment
        ' history of the current contract.
        objCon.Query = "Select Pay_Id as [Cont ID],Pay_Date as [Pay Date],Car_Num_Plate as [Car Number], " & _
        "TotalAmount as [Total Amount],Amount as [Due Amount], Payment,Dep_Type as [Deposit Type]," & _
        "Details,Payment_ID as [PayUniqueID] from PAYMENT_DETAILS where Pay_ID = '" & Replace(strContId, "'", "''") & "' "
        Dim ds1 As New DataSet
        ds1 = objCon.CRM_Find
        frmPayment.lblContID.Text = Me.strContId
        frmPayment.dgPayDtl.DataSource = ds1.Tables(0)
        ' Suggested amount is the absolute gap between the form total and the saved deposit. Total
        ' 112 with deposit 50 suggests 62; with deposit 150 it suggests 38, to be returned.
        frmPayment.txtAmount.Text = Math.Abs(Val(txtTotal.Text) - deposit2)
        frmPayment.lblCustName.Text = txtName.Text
        ' Putting the saved deposit back fires txtDeposit_TextChanged, so txtDue is recalculated
        ' from it before the dialog opens.
        txtDeposit.Text = deposit2
        result = frmPayment.ShowDialog(Me)
        ' frmPay reports its outcome through the text of lblContID, not through the DialogResult.
        ' "YES" applies the typed amount, "OK" applies lblChangeInAmount and saves, and anything
        ' else restores the saved deposit.
        If frmPayment.lblContID.Text = "YES" Then
            strDepType = frmPayment.lblPayment.Text
            ' The amount must pass CheckInput.isRational against 99999.99. If it fails,
            ' messages(13) is shown and the deposit is left as it is.
            If CheckInput.isRational(frmPayment.txtAmount.Text, 99999.99) = True Then
                If Not frmPayment.txtAmount.Text = "" Then
                    ' With money owed, a payment is taken only up to the due. Due 62 and amount 62
                    ' make the deposit 50 + 62 = 112, and TextChanged then sets due to 0. A larger
                    ' amount is ignored without any message.
                    If Val(txtDue.Text) > 0 Then
                        If Val(txtDue.Text) >= Val(frmPayment.txtAmount.Text) Then
                            amountIsChanged = True
                            strDepType = frmPayment.lblPayment.Text
                            dblPayment = CDbl(frmPayment.txtAmount.Text)
                            txtDeposit.Text = Val(txtDeposit.Text) + dblPayment
                        End If
                    Else
                        ' With an overpayment (due of zero or less), the amount is returned out of
                        ' the deposit, up to the overpaid sum. Due -38 and amount 38 make the
                        ' deposit 150 - 38 = 112. This branch changes only the form and the
                        ' amountIsChanged and dblPayment fields; it writes nothing to the
                        ' database.
                        If -Val(txtDue.Text) >= Val(frmPayment.txtAmount.Text) Then
                            amountIsChanged = True
                            strDepType = frmPayment.lblPayment.Text
                            dblPayment = CDbl(frmPayment.txtAmount.Text)
                            txtDeposit.Text = Val(txtDeposit.Text) - dblPayment
                        End If
                    End If
                End If
            Else
                MsgBox(messages(13))
            End If
        ElseIf frmPayment.lblContID.Text = "OK" Then
            ' Setting the deposit recalculates txtDue before the UPDATE reads it, so both stored
            ' values agree. Str always uses a period as the decimal separator, whatever the
            ' culture.
            txtDeposit.Text = (Val(txtDeposit.Text) - Val(frmPayment.lblChangeInAmount.Text)).ToString
            objCon.nonQuery = "Update Contract set deposite = " & Str(Val(txtDeposit.Text)) & ",Net_Due_Charge = " & _
            Str(Val(txtDue.Text)) & " where cont_ID = '" & Replace(strContId, "'", "''") & "'"
            objCon.CRM_Save()
        Else
            ' Restoring the saved deposit also resets txtDue through TextChanged.
            txtDeposit.Text = deposit2
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmPayment.Dispose()
    End Sub
#End Region
#Region " txt_Changed "
    ''' <summary>
    ''' Runs for every change, including changes made in code, so due is always total minus deposit.
    ''' For example, 112 - 50 = 62. Val turns empty text into 0.
    ''' </summary>
    Private Sub txtDeposit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeposit.TextChanged
        txtDue.Text = Val(txtTotal.Text) - Val(txtDeposit.Text)
    End Sub
    Private Sub txtIns_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIns.TextChanged
        ' The total is built from txtPriceInc plus insurance, not from the separate tax boxes.
        ' bindBooking fills txtPriceInc only in the pre-booking branch.
        txtTotal.Text = Val(txtPriceInc.Text) + Val(txtIns.Text)
        txtDue.Text = Val(txtTotal.Text) - Val(txtDeposit.Text)
        btnPayment.Enabled = True
    End Sub
#End Region
#Region " Editable "
    ''' <summary>
    ''' When edit is True, every text box except txtIns, txtTotal and txtDue becomes read-only, and
    ''' those three keep their current state. When edit is False, every text box is made editable in
    ''' black on white.
    ''' </summary>
    Function Editable(ByVal container As GroupBox, ByVal edit As Boolean)
        Dim gbtemp As New GroupBox
        gbtemp = container
        If edit = True Then
            Dim ctl As Control
            For Each ctl In gbtemp.Controls
                If TypeOf ctl Is TextBox Then
                    Dim ctlTextBox As TextBox
                    Dim formColor As Color
                    Dim fcolor As Color
                    ctlTextBox = ctl
                    If Not ctlTextBox.Name = "txtIns" And Not ctlTextBox.Name = "txtTotal" And Not ctlTextBox.Name = "txtDue" Then
                        ctlTextBox.ReadOnly = True
                        ' Payment boxes are given back their own current colours, while boxes in
                        ' other groups turn BurlyWood on white.
                        If gbtemp.Name = "gboxPayments" Then
                            fcolor = ctlTextBox.ForeColor
                            formColor = ctlTextBox.BackColor
                        Else
                            fcolor = Color.BurlyWood
                            formColor = Color.White
                        End If
                        ctlTextBox.BackColor = formColor
                        ctlTextBox.ForeColor = fcolor
                    End If
                End If
            Next
        Else
            Dim ctl As Control
            For Each ctl In gbtemp.Controls
                Dim ctlTextBox As New TextBox
                ' This compares the exact type, so controls derived from TextBox are skipped here,
                ' unlike the TypeOf test in the other branch.
                If ctl.GetType.Equals(ctlTextBox.GetType) Then
                    ctlTextBox = ctl
                    ctlTextBox.ReadOnly = False
                    ctlTextBox.BackColor = Color.White
                    ctlTextBox.ForeColor = Color.Black
                End If
            Next
        End If
    End Function
#End Region

End Class
