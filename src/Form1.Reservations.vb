' Handles reservation work on the main form and the menus around it. Pasting moves a cut booking
' to the grid cell chosen in gridLabel, on the car found from that cell. It is refused if any
' other live contract for that car overlaps the new dates. Editing loads one contract into a
' dialogIssueVehicle and redraws the bookings if it is cancelled. The shared fields
' selectedBooking, gridLabel, bookingStatus, objCon and ds carry state between the handlers, so a
' cut must set bookingStatus before a paste runs. Other handlers open report and maintenance
' forms, and a label double-click opens a report viewer.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Function pasteRes(ByVal lb As Label)
        Dim row() As String
        ' The contract id is the second "-" part of the selected booking label's name. It comes
        ' from selectedBooking, not from the lb argument.
        Dim mm() As String = Split(selectedBooking.Name, "-")
        Dim bookingId = mm.GetValue(1)
        Dim diff As Integer
        Dim dscont As New DataSet()
        Dim s As Date
        Dim e As Date
        Dim str() As String
        Dim panel As New Panel()
        Dim currentId As String
        Dim contStart As Date
        Dim contEnd As Date
        ' The target grid cell's name is split on "-". Part 0 identifies the car row, and parts 1
        ' and 2 are passed with Me.year to build the new start date.
        str = Split(gridLabel.Name, "-")
        objCon = New connect()
        objCon.Query = "Select cont_start,cont_end from Contract where Cont_ID = '" & Replace(CStr(bookingId), "'", "''") & "'"
        dscont = objCon.CRM_Find()
        ' The booking length is counted inclusively so it stays the same after the move: a
        ' contract from the 1st to the 3rd gives DateDiff 2, plus 1, so 3 days, and e ends up 2
        ' days after s.
        diff = DateDiff(DateInterval.Day, CDate(dscont.Tables(0).Rows(0).Item(0)), CDate(dscont.Tables(0).Rows(0).Item(1))) + 1
        s = myDate._date(str(2), str(1), Me.year)
        e = s.AddDays(diff - 1)
        panel = Me.requestPnlCars(Me.month)
        ' Looks for the car button whose name, after "@", matches the cell's first name part,
        ' skipping the TYPEOFCAR header button. The second "#" part of that button's text is used
        ' below as the number plate. row is only set when such a button is found.
        For Each ctrl As Control In panel.Controls
            If TypeOf ctrl Is Button And Not UCase(ctrl.Name) = "TYPEOFCAR" Then
                If (Split((ctrl.Name), "@")).GetValue(1) = str(0) Then
                    row = Split((ctrl.Text), "#")
                    Exit For
                End If
            End If
        Next
        objCon.Query = " Select cont_start,cont_end,c.Car_Num_Plate from Contract c where Del_Flag = 'N' "
        Dim markflag As Boolean = False
        objCon = New connect()
        ' Only contracts not flagged deleted for the target car take part in the overlap test.
        objCon.Query = "Select Cont_Id,Cont_Start, Cont_end from Contract where  Car_Num_Plate = '" & Replace(row(1), "'", "''") & "' AND Contract.Del_Flag = 'N' "
        ds = objCon.CRM_Find()
        Dim i As Integer
        For i = 0 To ds.Tables(0).Rows.Count - 1
            contStart = CDate(ds.Tables(0).Rows(i).Item("Cont_Start"))
            contEnd = CDate(ds.Tables(0).Rows(i).Item("Cont_End"))
            currentId = CStr(ds.Tables(0).Rows(i).Item("Cont_ID"))
            ' When cutting, the booking's own contract is skipped, so moving it onto dates that
            ' overlap its old ones is allowed. A copy checks every contract.
            If bookingStatus = "cut" Then
                If Not currentId = bookingId Then
                    ' Together the branches catch any overlap with the range s..e. For a new range
                    ' 10–12, an existing 12–15 matches the last test (12 >= 10 and 12 <= 12). An
                    ' existing 5–9 matches none, because 9 < 10 and 5 < 10.
                    If contStart <= s And contEnd >= s Then
                        markflag = True
                        Exit For
                    ElseIf contStart <= s And contEnd >= e Then
                        markflag = True
                        Exit For
                    ElseIf contStart >= s And contEnd <= e Then
                        markflag = True
                        Exit For
                    ElseIf contStart >= s And contStart <= e Then
                        markflag = True
                        Exit For
                    Else
                        ' A contract without overlap resets the flag. A True value survives only
                        ' because the loop exits on the first overlap.
                        markflag = False
                    End If
                End If
            ElseIf bookingStatus = "copy" Then
                If contStart <= s And contEnd >= s Then
                    markflag = True
                    Exit For
                ElseIf contStart <= s And contEnd >= e Then
                    markflag = True
                    Exit For
                ElseIf contStart >= s And contEnd <= e Then
                    markflag = True
                    Exit For
                ElseIf contStart >= s And contStart <= e Then
                    markflag = True
                    Exit For
                Else
                    markflag = False
                End If
            End If
        Next
        If markflag Then
            MsgBox(messages(1))
        Else
            ' Only a cut status leads to the update. Any other status does nothing after a passed
            ' check.
            If bookingStatus = "cut" Then
                objCon = New connect()
                ' The dates are turned into strings and parsed back by the database's CDate. The
                ' id and the plate have their single quotes doubled for the SQL literal.
                objCon.nonQuery() = "Update Contract Set Cont_Start = CDate('" & CStr(s) & "')," & _
                "  Cont_End = Cdate('" & CStr(e) & "')" & _
                ",Car_Num_Plate = '" & Replace(row(1), "'", "''") & "'" & _
                            "  Where Cont_ID = '" & Replace(CStr(bookingId), "'", "''") & "' "
                objCon.CRM_Save()
                ' These three refresh calls run in the same order after a cancelled edit in
                ' EditRes.
                Me.SelectContract()
                Me.clearBookings()
                Me.drawBookings()
            End If
        End If
    End Function

    Private Sub popPasteRes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles popPasteRes.Click
        ' Unlike miPasteReservation_Click, this does not refresh gridLabel, so it uses whatever
        ' cell was stored last.
        Me.pasteRes(Me.selectedBooking)
    End Sub

    Private Sub popEditRes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles popEditRes.Click
        Me.EditRes(Me.selectedBooking)
    End Sub

    Function EditRes(ByVal lb As Label)
        Dim mm() As String = Split(selectedBooking.Name, "-")
        Dim bookingId As String = mm.GetValue(1)
        Dim dsCust As DataSet
        Dim dlg As New dialogIssueVehicle()
        Dim prtCommission As Double
        objCon = New connect()
        ' The inner joins return a row only when the contract has both a matching customer and a
        ' matching car. Otherwise the dialog opens with its fields left blank.
        objCon.Query = "SELECT " _
         & "CONTRACT.Business_ID, CONTRACT.Cust_ID,Customer.Cust_Name, CONTRACT.PreBook_ID, CONTRACT.Car_Num_Plate,MST_CAR.Car_Type,CONTRACT.Cont_Start,CONTRACT.Cont_end," _
         & " CONTRACT.place_returned, CONTRACT.time_returned,CONTRACT.Ag_price,CONTRACT.Ag_Price_Inc,CONTRACT.Insurance,CONTRACT.Tax," _
         & " CONTRACT.Tax_Rate, CONTRACT.Local_Tax,CONTRACT.Local_Tax_Rate,CONTRACT.Deposite,CONTRACT.Deposite_Type, CONTRACT.Total_Charge,CONTRACT.Net_Due_Charge," _
         & " CONTRACT.prtnr_ID, CONTRACT.prtnr_Commisn, CONTRACT.Del_Flag,CONTRACT.Close_Flag,CONTRACT.Return" _
         & " FROM  MST_CAR INNER JOIN (CUSTOMER INNER JOIN  CONTRACT ON CUSTOMER.Cust_ID = CONTRACT.Cust_ID) ON" _
         & " MST_CAR.Car_Num_Plate = CONTRACT.Car_Num_Plate " _
        & " Where CONTRACT.Cont_Id = '" & Replace(bookingId, "'", "''") & "'"
        dsCust = objCon.CRM_Find()
        If dsCust.Tables(0).Rows.Count > 0 Then
            dlg.lblConId.Text = bookingId
            dlg.lblCid.Text = CStr(dsCust.Tables(0).Rows(0)("Cust_ID"))
            ' Each column is copied into the dialog only when it is not DBNull, so a null leaves
            ' that control at its default.
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Cust_Name")) Then
                dlg.txtName.Text = CStr(dsCust.Tables(0).Rows(0)("Cust_Name"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Car_Num_Plate")) Then
                dlg.cboxNumPlate.Text = CStr(dsCust.Tables(0).Rows(0)("Car_Num_Plate"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Car_Type")) Then
                dlg.cboxCarType.Text = CStr(dsCust.Tables(0).Rows(0)("Car_Type"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Cont_Start")) Then
                dlg.txtStart.Text = CStr(dsCust.Tables(0).Rows(0)("Cont_Start"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Cont_End")) Then
                dlg.txtReturn.Text = CStr(dsCust.Tables(0).Rows(0)("Cont_End"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("place_returned")) Then
                dlg.txtDlvPlace.Text = CStr(dsCust.Tables(0).Rows(0)("place_returned"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("time_returned")) Then
                dlg.dtpTime.Value = dsCust.Tables(0).Rows(0)("time_returned")
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Ag_price")) Then
                dlg.txtAgPrice.Text = CStr(dsCust.Tables(0).Rows(0)("Ag_price"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Ag_Price_Inc")) Then
                dlg.txtPriceInc.Text = CStr(dsCust.Tables(0).Rows(0)("Ag_Price_Inc"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Insurance")) Then
                dlg.txtIns.Text = dsCust.Tables(0).Rows(0)("Insurance")
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Tax")) Then
                dlg.txtTax.Text = CStr(dsCust.Tables(0).Rows(0)("Tax"))

            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Local_Tax")) Then
                dlg.txtLoclTax.Text = CStr(dsCust.Tables(0).Rows(0)("Local_Tax"))
            End If


            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Total_Charge")) Then
                dlg.txtTotal.Text = CStr(dsCust.Tables(0).Rows(0)("Total_Charge"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Total_Charge")) Then
                dlg.txtTotal.Text = CStr(dsCust.Tables(0).Rows(0)("Total_Charge"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0).Item("Deposite")) Then
                dlg.txtDeposit.Text = CStr(dsCust.Tables(0).Rows(0)("Deposite"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0).Item("Net_Due_Charge")) Then
                dlg.txtDue.Text = CStr(dsCust.Tables(0).Rows(0)("Net_Due_Charge"))
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("prtnr_ID")) Then
                Dim result As String
                result = dsCust.Tables(0).Rows(0).Item("Prtnr_ID")
                ' Reuses the same connection object for a second query, which looks up the partner
                ' named on the contract.
                objCon.Query = "Select MST_PARTNER.prtnr_ID,MST_PARTNER.prtnr_Name,MST_PARTNER.prtnr_Commisn From MST_PARTNER" _
              & " WHERE  MST_PARTNER.prtnr_ID = '" & Replace(result, "'", "''") & "'"
                Dim dsPrt As New DataSet()
                dsPrt = objCon.CRM_Find()
                If dsPrt.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(dsPrt.Tables(0).Rows(0).Item("prtnr_Name")) Then
                        ' The partner is shown as "[id]  name", with two spaces after the bracket.
                        dlg.cboxPartner.Text = "[" & dsPrt.Tables(0).Rows(0).Item("prtnr_ID") & "]  " & dsPrt.Tables(0).Rows(0).Item("prtnr_Name")
                    End If
                    If Not IsDBNull(dsPrt.Tables(0).Rows(0).Item("prtnr_Commisn")) Then
                        prtCommission = CType(dsPrt.Tables(0).Rows(0).Item("prtnr_Commisn"), Double)
                    Else
                        prtCommission = 0
                    End If
                End If
            End If
            ' Shows the contract's stored commission followed by the partner's rate in brackets.
            ' For example, an amount of 1500 and a rate of 10 give "...: 1500(10%)". With no
            ' partner row the rate stays 0.
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("prtnr_Commisn")) Then
                dlg.lblPrtComsn.Text = strprtCommission & ": " & dsCust.Tables(0).Rows(0).Item("prtnr_Commisn") & "(" & prtCommission.ToString & "%)"
            Else
                dlg.lblPrtComsn.Text = strprtCommission & ": (" & prtCommission.ToString & "%)"
            End If
            If Not IsDBNull(dsCust.Tables(0).Rows(0)("Return")) Then
                dlg.txtReturn2.Text = CStr(dsCust.Tables(0).Rows(0).Item("Return"))
            Else
                dlg.txtReturn2.Text = ""
            End If
        End If
        ' The dialog opens in edit mode: Edit is on, while Insert, Save and Revert are off until
        ' the dialog changes them.
        dlg.btnEdit.Enabled = True
        dlg.btnInsert.Enabled = False
        dlg.btnSave.Enabled = False
        dlg.btnRevert.Enabled = False
        dlg.Owner = Me
        dlg.Editable(dlg.gboxCust, True)
        dlg.btnPreBooking.Enabled = True
        dlg.Editable(dlg.gboxBook_Dtl, True)
        dlg.enableButtons(dlg.gboxBook_Dtl, False)
        dlg.Editable(dlg.gboxPayments, True)
        dlg.txtIns.ReadOnly = False
        dlg.currentCustomer = "old"
        dlg.currentOperation = "edit"
        dlg.strContId = bookingId
        ' The booking number shown drops the id's first character, so "X105" shows as "105". This
        ' matches how lbl_DoubleClick splits ids.
        dlg.lblBNo.Text = bookingId.Substring(1)
        ' Only a Cancel result triggers the redraw. Any other result leaves the grid as it is.
        If dlg.ShowDialog(Me) = DialogResult.Cancel Then
            Me.SelectContract()
            Me.clearBookings()
            Me.drawBookings()

        End If
    End Function

    Private Sub miDailyExpense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDailyExpense.Click
        Dim rptExp As rptExpenses

        rptExp = New rptExpenses
        rptExp.ShowDialog(Me)
    End Sub

    Private Sub miDailyIncome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDailyIncome.Click
        Dim rptInc As rptIncome
        rptInc = New rptIncome
        rptInc.ShowDialog(Me)
    End Sub

    Private Sub miCardPayments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCardPayments.Click
        Dim rptCard As rptCardPayments
        rptCard = New rptCardPayments
        rptCard.ShowDialog(Me)
    End Sub

    Private Sub miCutReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCutReservation.Click
        ' Marks the selected booking as cut for pasteRes and makes the paste item usable.
        Me.bookingStatus = "cut"
        Me.miPasteReservation.Enabled = True
    End Sub

    Private Sub miPasteReservation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPasteReservation.Click
        ' The grid's current selection becomes the paste target before pasteRes reads gridLabel's
        ' name.
        Me.gridLabel = Me.grd.Selection
        Me.pasteRes(Me.selectedBooking)
    End Sub

    Private Sub miDeleteReservation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDeleteReservation.Click
        ' The status is set before deleteRes runs. Afterwards the reservation toolbar buttons and
        ' menu items are disabled, because the selection no longer points at a booking.
        Me.bookingStatus = "delete"
        Me.deleteRes()
        Me.enable(False)
    End Sub

    ''' <summary>
    ''' Switches the reservation actions together: toolbar buttons 4, 6 and 7, the delete, cut and
    ''' paste items, and popup item 4.
    ''' </summary>
    Function enable(ByVal flag As Boolean)
        Me.ToolBar1.Buttons(4).Enabled = flag
        Me.ToolBar1.Buttons(6).Enabled = flag
        Me.ToolBar1.Buttons(7).Enabled = flag
        Me.miDeleteReservation.Enabled = flag
        Me.miCutReservation.Enabled = flag
        Me.miPasteReservation.Enabled = flag
        Me.Popup.MenuItems(4).Enabled = flag
    End Function

    Private Sub mianualIncome_Expense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miAnualIncome_Expense.Click
        Dim rptAnnl As rptIncome_Expense
        rptAnnl = New rptIncome_Expense
        rptAnnl.ShowDialog(Me)
    End Sub

    Private Sub miHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHelp.Click


    End Sub

    Private Sub reportsTab_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles reportsTab.MouseHover
        Dim x As Integer
        Dim y As Integer
        x = Control.MousePosition.X
        y = Control.MousePosition.Y
    End Sub

    Private Sub miEditCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEditCustomer.Click
        Dim frm As New frmCustomer_Grid
        frm.ShowDialog(Me)
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub miAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miAbout.Click
        ' Builds the About text from the application's title and version.
        MessageBox.Show(My.Application.Info.Title & " " & My.Application.Info.Version.ToString(), "About")
    End Sub

    Private Sub miTransactions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miTransactions.Click
        Dim frm As New frmMiscTrans
        frm.ShowDialog(Me)
    End Sub

        Private Sub lbl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The second "-" part of the label name is the booking id. Its first character goes
            ' into chClass and the rest into strBookingNumber, so "C42" gives 'C' and "42".
            strClassID = sender.name.split("-").getvalue(1)
            chClass = CChar(strClassID.Substring(0, 1))
            strBookingNumber = strClassID.Substring(1)
            Me.LoadAgreementResource()
            Dim nolability As Integer
            Dim strTemp() As String
            path = Application.ExecutablePath
            ' Rebuilds the executable's folder by keeping every "\" segment except the last (the
            ' exe file name), each followed by "\". The database file name is then appended. path
            ' is reset to Nothing first, so += starts from an empty string.
            strTemp = Split(path, "\")

            path = Nothing

            For nolability = 0 To strTemp.GetUpperBound(0) - 1
                path += strTemp(nolability) & "\"
            Next
            path &= "\db_CRM.mdb"
            ' path is set before bindReport runs. The viewer is then given Me.rpt and shown
            ' without blocking the form.
            Me.bindReport()
            Dim f As New frmReportViewer
            f.Text = "Rental Management" & " - " & Me.Text & " Report"
            f.crv.ReportSource = Me.rpt
            f.Show()
        End Sub
End Class
