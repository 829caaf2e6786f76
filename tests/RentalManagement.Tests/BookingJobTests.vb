' Bookings, payments and the planner, driven from the main window as a user would.
Public Class BookingJobTests
    ''' <summary>
    ''' The 2nd of the current month. The largest offset used in this month, 24 days, lands on the
    ''' 26th, so every booking stays inside the month.
    ''' </summary>
    Private Shared ReadOnly Day1 As Date = New Date(Date.Today.Year, Date.Today.Month, 2)

    ''' <summary>
    ''' The current culture's short date, the form the booking dialog's text boxes hold and the one
    ''' the SQL function CDate reads back.
    ''' </summary>
    Private Shared Function D(ByVal day As Date) As String
        Return day.ToShortDateString()
    End Function

    ' One car, tax rates and a partner; rows are extra INSERTs.
    Private Shared Sub Master(ByVal ParamArray rows() As String)
        ' Tax is 10 percent and local tax 5; the card commissions are VISA 3, MASTER 2 and AMEX 4;
        ' partner PRT001 takes 10 percent. A price of 200 gives tax 20, local tax 10, a total of
        ' 230 and a partner commission of 20.
        FreshDatabase(New String() {
            "INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')",
            "INSERT INTO MST_TAX (Business_ID, LocTax_Rate, Tax_Rate, VISA_Commisn, MASTER_Commisn, AMEX_Commisn) VALUES ('CRM001', 5, 10, 3, 2, 4)",
            "INSERT INTO MST_PARTNER (Business_ID, prtnr_ID, prtnr_Name, prtnr_Commisn, Del_Flag) VALUES ('CRM001', 'PRT001', 'Pat', 10, 'N')"}.Concat(rows).ToArray())
    End Sub

    ' Runs action on the next modal window, then closes it with Cancel.
    Private Shared Sub Drive(Of T As Form)(ByVal action As Action(Of T))
        ' Cancel closes the window after the action, so the menu or button that opened it returns
        ' and the test goes on.
        Answer(Sub(f)
                   action(CType(f, T))
                   f.DialogResult = DialogResult.Cancel
               End Sub)
    End Sub

    Private Shared Function Pick(ByVal day As Date) As Action(Of Form)
        Return Sub(f)
                   ' Written with D, the short form in which the calendar's Label1 is read.
                   CType(f, myCalendar).Label1.Text = D(day)
                   f.DialogResult = DialogResult.Yes
               End Sub
    End Function

    ' The deposit through Make Payments: type and amount, then Accept.
    Private Shared Sub Pay(ByVal dlg As dialogIssueVehicle, ByVal type As String, ByVal amount As String)
        ' Queued first because btnPayment_Click opens frmPay modally; Yes closes it as an accepted
        ' payment.
        Answer(Sub(f)
                   Dim p As frmPay = CType(f, frmPay)
                   p.lbPaymentType.SelectedItem = type
                   p.txtAmount.Text = amount
                   Handle(p, "btnAccept_Click")
                   f.DialogResult = DialogResult.Yes
               End Sub)
        Handle(dlg, "btnPayment_Click")
    End Sub

    ' A new customer's name, and Customer Details saved with phone, address, passport and licence.
    Private Shared Sub NewCustomer(ByVal dlg As dialogIssueVehicle, ByVal name As String)
        dlg.txtName.Text = name
        ' Customer Details opens from BtnCustDetails_Click. Ok answers its "Data Saved
        ' Successfully..." box, and Drive then closes it with Cancel.
        Drive(Of CustomerDetails)(
            Sub(c)
                c.txtPhone.Text = "555" : c.txtAddrs.Text = "Road 1" : c.txtPPortNo.Text = "P1" : c.txtDrvLicense.Text = "L1"
                Answer(Ok)
                Handle(c, "btnSave_Click")
            End Sub)
        Handle(dlg, "BtnCustDetails_Click")
    End Sub

    ' A booking on X1 from Day1 to Day1 + 2, paid 100 by VISA with its commission expense.
    Private Shared Sub Booked(ByVal ParamArray rows() As String)
        ' The contract agrees with Master's rates: price 200, tax 20, local tax 10, total 230,
        ' deposit 100 by VISA and 130 due. The expense of 3 is VISA's 3 percent of 100.
        ' time_returned is already in stored form, so date conversion leaves it alone.
        Master(New String() {
            "INSERT INTO CLASS (Class, start) VALUES ('B', 2000)",
            "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, Cust_Phone, Cust_Adrs, Cust_PassportNo, Cust_DrLicenseNo, Del_Flag) VALUES ('CRM001', 'CID0001', 'Al', '1', 'R', 'P', 'L', 'N')",
            "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, place_returned, time_returned, Ag_price, Ag_Price_Inc, Insurance, Tax, Tax_Rate, Local_Tax, Local_Tax_Rate, Total_Charge, Net_Due_Charge, prtnr_Commisn, Deposite, Deposite_Type, Del_Flag) VALUES ('CRM001', 'A1001', 'CID0001', 'X1', CDate('" &
            D(Day1) & "'), CDate('" & D(Day1.AddDays(2)) & "'), 'Port', '1900-01-01 10:00:00', 200, 230, 0, 20, 10, 10, 5, 230, 130, 0, 100, 'VISA', 'N')",
            "INSERT INTO PAYMENT_DETAILS (Payment_ID, Pay_Id, Pay_Date, Car_Num_Plate, TotalAmount, Amount, Payment, Dep_Type, Details) VALUES ('PAY00001', 'A1001', CDate('" & D(Day1) & "'), 'X1', 230, 130, 100, 'VISA', 'Amount Payed')",
            "INSERT INTO DTL_EXPENSE (Business_ID, Expns_Id, Expns_Date, Expns_Type, Expns_Subtype, Expns_Cost, Car_Num_Plate, Cont_ID, Payment_ID, PaymentType) VALUES ('CRM001', 'EXP0000001', CDate('" & D(Day1) & "'), 'Credit Card Commission', 'Others', 3, 'X1', 'A1001', 'PAY00001', 'VISA')"}.Concat(rows).ToArray())
    End Sub

    ''' <summary>
    ''' Raises the named event as a single left click at x, with y 5, in the target's own
    ''' coordinates.
    ''' </summary>
    Private Shared Sub Mouse(ByVal target As Control, ByVal name As String, Optional ByVal x As Integer = 5)
        Raise(target, name, New MouseEventArgs(MouseButtons.Left, 1, x, 5, 0))
    End Sub

    ' The booking label dragged by the mouse: from its middle, or from its right edge.
    Private Shared Sub Drag(ByVal main As Form1, ByVal dx As Integer, ByVal dy As Integer, Optional ByVal edge As Boolean = False)
        ' Booking labels are named row-contract-B; "0-A1001-B" is the booking from Booked.
        Dim label As Control = main.Controls.Find("0-A1001-B", True).Single()
        ' Width - 3 grabs the right edge, so only the end date moves; 5 grabs the body and moves
        ' the whole booking.
        Dim x As Integer = If(edge, label.Width - 3, 5)
        ' The screen cursor moves by dx and dy between down and up, while the event's x moves by
        ' dx. In these tests 26 pixels shift the booking one day or one car row.
        Cursor.Position = New Drawing.Point(300, 300)
        Mouse(label, "MouseMove", x)
        Mouse(label, "MouseDown", x)
        Cursor.Position = New Drawing.Point(300 + dx, 300 + dy)
        Mouse(label, "MouseMove", x + dx)
        Mouse(label, "MouseUp", x + dx)
    End Sub

    ' The booking label of A1001 clicked on the planner.
    Private Shared Function Click(ByVal main As Form1) As Label
        ' MouseDown then MouseUp with no cursor move, which selects the booking without dragging
        ' it.
        Dim label As Label = CType(main.Controls.Find("0-A1001-B", True).Single(), Label)
        Mouse(label, "MouseDown")
        Mouse(label, "MouseUp")
        Return label
    End Function

    Private Shared Sub Toolbar(ByVal main As Form1, ByVal button As Integer)
        ' ToolBarButton has no PerformClick, so the toolbar's protected OnButtonClick is called by
        ' reflection with the button at that index, raising ButtonClick as a press would.
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main.ToolBar1, New Object() {New ToolBarButtonClickEventArgs(main.ToolBar1.Buttons(button))})
    End Sub

    ' A right click on a planner cell: the context menu's Popup with that cell as its source.
    Private Shared Sub RightClick(ByVal main As Form1, ByVal cell As String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' A ContextMenu's SourceControl is read-only from outside, so its non-public field
        ' src_control is set to the cell before OnPopup runs the popup handler.
        GetType(ContextMenu).GetField("src_control", flags).SetValue(main.Popup, main.Controls.Find(cell, True).Single())
        GetType(ContextMenu).GetMethod("OnPopup", flags).Invoke(main.Popup, New Object() {EventArgs.Empty})
    End Sub

    ' Edit > Booking...: Insert, class, car, dates, a new customer's details, partner, price and a
    ' cash deposit; Save books the car and the planner shows the booking. Then Insert and Save of
    ' a class B booking on the second car, under the number shown.
    <Fact>
    Public Sub NewBookingFromTheMenuWithANewCustomerAndCashDeposit()
        ' Class B, starting at 2000, and a second car, X2, for the second booking.
        Master("INSERT INTO CLASS (Class, start) VALUES ('B', 2000)",
               "INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X2', 'Van', 'N')")
        Shown.Clear()
        Using main As New Form1
            main.Show()
            ' Opened by miIssueVehicle_Click further down; the whole action runs while the dialog
            ' is open.
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    Handle(dlg, "btnInsert_Click")
                    dlg.cboxClass.SelectedIndex = 0
                    ' Class index 0 is A, and with no contracts its first booking number is 1001.
                    Assert.Equal("1001", dlg.lblBNo.Text)
                    dlg.cboxCarType.SelectedIndex = 0
                    ' Choosing the car type fills in X1, the first car of that type.
                    Assert.Equal("X1", dlg.cboxNumPlate.Text)
                    Answer(Pick(Day1))
                    Handle(dlg, "btnDtStart_Click")
                    Answer(Pick(Day1.AddDays(2)))
                    Handle(dlg, "btnDtReturn_Click")
                    NewCustomer(dlg, "Bo")
                    dlg.cboxPartner.SelectedIndex = 0
                    dlg.txtAgPrice.Text = "200"
                    ' Its LostFocus handler fills in tax and total: 10 percent of 200 is 20, 5
                    ' percent is 10, and the total is 230.
                    Handle(dlg, "txtAgPrice_LostFocus")
                    Assert.Equal({"20", "10", "230"}, {dlg.txtTax.Text, dlg.txtLoclTax.Text, dlg.txtTotal.Text})
                    dlg.txtDlvPlace.Text = "Airport"
                    Pay(dlg, "CASH", "100")
                    ' The cash deposit of 100 leaves 230 - 100 = 130 due.
                    Assert.Equal("130", dlg.txtDue.Text)
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")

                    ' The second booking types its dates straight into the boxes instead of using
                    ' the calendar, on X2 under class B.
                    Handle(dlg, "btnInsert_Click")
                    dlg.cboxClass.SelectedIndex = 1
                    dlg.cboxCarType.SelectedIndex = 0
                    dlg.cboxNumPlate.Text = "X2"
                    dlg.txtStart.Text = D(Day1)
                    dlg.txtReturn.Text = D(Day1.AddDays(1))
                    NewCustomer(dlg, "Cy")
                    dlg.txtAgPrice.Text = "100"
                    Handle(dlg, "txtAgPrice_LostFocus")
                    dlg.txtDlvPlace.Text = "Port"
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                    ' The contract number is the class letter followed by the number the dialog
                    ' showed.
                    Assert.Equal("B" & dlg.lblBNo.Text, Scalar("SELECT Cont_ID FROM CONTRACT WHERE Car_Num_Plate = 'X2'"))
                End Sub)
            Handle(main, "miIssueVehicle_Click")
            ' Four saves: two of Customer Details and two of bookings.
            Assert.Equal({"Data Saved Successfully...", "Data Saved Successfully...", "Data Saved Successfully...", "Data Saved Successfully..."}, Shown)
            Assert.Equal({"Y", "Y"}, Rows("SELECT Book_Flag FROM MST_CAR ORDER BY Car_Num_Plate").Cast(Of DataRow)().Select(Function(r) r(0)))
            Dim row = Rows("SELECT Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Total_Charge, Deposite, Deposite_Type, Net_Due_Charge, prtnr_ID, prtnr_Commisn FROM CONTRACT WHERE Cont_ID = 'A1001'")(0)
            ' Bo is the first customer, so CID0001, and the partner commission is 10 percent of
            ' 200, which is 20.
            Assert.Equal({"CID0001", "X1", Day1, Day1.AddDays(2), 230.0, 100.0, "CASH", 130.0, "PRT001", 20.0}, row.ItemArray)
            Assert.Equal({"A1001", 100.0, "CASH"}, Rows("SELECT Pay_Id, Payment, Dep_Type FROM PAYMENT_DETAILS")(0).ItemArray)
            ' A cash deposit adds no card-commission expense.
            Assert.Equal(0L, Scalar("SELECT count(*) FROM DTL_EXPENSE"))
            Assert.Equal("Bo", main.Controls.Find("0-A1001-B", True).Single().Text)
        End Using
    End Sub

    ' The customer already has a booking, so the new one is the class's next number.
    <Fact>
    Public Sub NewBookingFromAnEmptyPlannerCellWithAFoundCustomerAndVisaDeposit()
        ' Al already has A1001, from Day1 + 5 to Day1 + 6, so the new class A booking becomes
        ' A1002.
        Master("INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, Cust_Phone, Cust_Adrs, Cust_PassportNo, Cust_DrLicenseNo, Del_Flag) VALUES ('CRM001', 'CID0001', 'Al', '1', 'R', 'P', 'L', 'N')",
               "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, Del_Flag) VALUES ('CRM001', 'CID0002', 'Bo', 'N')",
               "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', 'A1001', 'CID0001', 'X1', CDate('" & D(Day1.AddDays(5)) & "'), CDate('" & D(Day1.AddDays(6)) & "'), 'N')")
        Shown.Clear()
        Using main As New Form1
            main.Show()
            ' Empty cells are named row-day-month-year. A right click on X1's cell for Day1
            ' enables New Reservation, and the dialog opens filled with that car and day.
            RightClick(main, "1-" & Day1.Day & "-" & Day1.Month & "-" & Day1.Year)
            Assert.True(main.popNewRes.Enabled)
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    Assert.Equal({"X1", D(Day1)}, {dlg.cboxNumPlate.Text, dlg.txtStart.Text})
                    dlg.cboxClass.SelectedIndex = 0
                    Answer(Pick(Day1.AddDays(1)))
                    Handle(dlg, "btnDtReturn_Click")
                    Answer(Sub(f)
                               Dim find As FindCustomer = CType(f, FindCustomer)
                               ' Row 1 is pressed first; then the search "Al" narrows the grid and
                               ' row 0 is pressed before Yes chooses it.
                               Press(find.dgCustomer, 1)
                               find.txtSearch.Text = "Al"
                               Handle(find, "btnFind_Click")
                               Press(find.dgCustomer, 0)
                               f.DialogResult = DialogResult.Yes
                           End Sub)
                    Handle(dlg, "btnCustomer_Click")
                    Assert.Equal({"Al", "CID0001"}, {dlg.txtName.Text, dlg.lblCid.Text})
                    dlg.txtAgPrice.Text = "100"
                    Handle(dlg, "txtAgPrice_LostFocus")
                    dlg.txtDlvPlace.Text = "Port"
                    ' 100 plus tax 10 and local tax 5 is 115, so a VISA deposit of 115 leaves 0
                    ' due. VISA's commission is 3 percent of 115, which is 3.45.
                    Pay(dlg, "VISA", "115")
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                    ' Edit and Save with the name changed to Alf; the expense's note then names
                    ' Alf.
                    Handle(dlg, "btnEdit_Click")
                    dlg.txtName.Text = "Alf"
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                End Sub)
            main.popNewRes.PerformClick()
            ' Only the two booking saves show a message, since no Customer Details window was
            ' used.
            Assert.Equal({"Data Saved Successfully...", "Data Saved Successfully..."}, Shown)
            Assert.Equal("Expense: VISA Commission, Car: Van(X1), Customer: Alf", Scalar("SELECT Notes FROM DTL_EXPENSE"))
            Assert.Equal({"CID0001", 115.0, "VISA", 0.0}, Rows("SELECT Cust_ID, Deposite, Deposite_Type, Net_Due_Charge FROM CONTRACT WHERE Cont_ID = 'A1002'")(0).ItemArray)
            Assert.Equal({"PAY00001", 115.0, "VISA"}, Rows("SELECT Payment_ID, Payment, Dep_Type FROM PAYMENT_DETAILS")(0).ItemArray)
            Assert.Equal({"Credit Card Commission", 3.45, "A1002", "PAY00001"}, Rows("SELECT Expns_Type, Expns_Cost, Cont_ID, Payment_ID FROM DTL_EXPENSE")(0).ItemArray)
            Assert.Equal("Alf", main.Controls.Find("1-A1002-B", True).Single().Text)
        End Using
    End Sub

    ' Save refuses a booking without a class, one whose customer has no details saved, and one
    ' that overlaps another booking of the same car; none writes a contract.
    <Fact>
    Public Sub SaveRefusesNoClassMissingCustomerDetailsAndOverlap()
        Master("INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, Cust_Phone, Cust_Adrs, Cust_PassportNo, Cust_DrLicenseNo, Del_Flag) VALUES ('CRM001', 'CID0001', 'Al', '1', 'R', 'P', 'L', 'N')",
               "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', 'A1001', 'CID0001', 'X1', CDate('" & D(Day1.AddDays(3)) & "'), CDate('" & D(Day1.AddDays(5)) & "'), 'N')")
        Shown.Clear()
        Using dlg As New dialogIssueVehicle
            dlg.lblLoad.Text = "NEW"
            dlg.Show()
            dlg.cboxCarType.SelectedIndex = 0
            dlg.txtStart.Text = D(Day1)
            dlg.txtReturn.Text = D(Day1.AddDays(1))
            dlg.txtName.Text = "Cy"
            dlg.txtAgPrice.Text = "100"
            Handle(dlg, "txtAgPrice_LostFocus")
            dlg.txtDlvPlace.Text = "Port"
            Answer(Ok)
            ' No class yet, so Save refuses with "Select Class".
            Handle(dlg, "btnSave_Click")
            dlg.cboxClass.SelectedIndex = 0
            Answer(Ok)
            ' Class A is now chosen, but Cy was only typed and never given details, so Save
            ' refuses with "Enter Customer Details First...".
            Handle(dlg, "btnSave_Click")
            Answer(Sub(f)
                       ' binddata("*") lists the only customer, Al, whose details are complete,
                       ' and Yes takes him.
                       CType(f, FindCustomer).binddata("*")
                       f.DialogResult = DialogResult.Yes
                   End Sub)
            Handle(dlg, "btnCustomer_Click")
            ' The return day, Day1 + 3, is the day A1001 starts; touching another booking counts
            ' as an overlap, so Save refuses.
            dlg.txtReturn.Text = D(Day1.AddDays(3))
            Answer(Ok)
            Handle(dlg, "btnSave_Click")
        End Using
        Assert.Equal({"Select Class", "Enter Customer Details First...", "Overlapping Reservation is not Allowed..."}, Shown)
        ' None of the three refusals wrote a row, so only the fixture contract remains.
        Assert.Equal(1L, Scalar("SELECT count(*) FROM CONTRACT"))
    End Sub

    <Fact>
    Public Sub PrebookingIsConvertedIntoABooking()
        ' A pre-booking from tomorrow for two days at 300 with partner PRT001, held by the
        ' customer Di through PreBook_ID.
        Dim start As Date = Date.Today.AddDays(1)
        Master("INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, Cust_Phone, Cust_Adrs, Cust_PassportNo, Cust_DrLicenseNo, PreBook_ID, Del_Flag) VALUES ('CRM001', 'CID0001', 'Di', '1', 'R', 'P', 'L', 'PBN0001', 'N')",
               "INSERT INTO PRE_BOOKING (Business_ID, PreBook_ID, Cust_ID, Car_type, PreBook_Type, Delivery_Place, prtnr_ID, PreBook_Date, PreBook_Start, PreBook_End, Delivery_Time, AgPrice_Period, Del_Flag) VALUES ('CRM001', 'PBN0001', 'CID0001', 'Van', 'Paid', 'Gate', 'PRT001', CDate('" & D(Date.Today) & "'), CDate('" & D(start) & "'), CDate('" & D(start.AddDays(2)) & "'), '1900-01-01 10:00:00', 300, 'N')")
        Shown.Clear()
        Using main As New Form1
            main.Show()
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    ' Yes answers the pre-booking picker, which fills the dialog from its only
                    ' row: 300 gives tax 30, local tax 15 and a total of 345.
                    Answer(Yes)
                    Handle(dlg, "btnPreBooking_Click")
                    Assert.Equal({"Di", "Van", D(start), D(start.AddDays(2)), "Gate", "300", "30", "15", "345"},
                                 {dlg.txtName.Text, dlg.cboxCarType.Text, dlg.txtStart.Text, dlg.txtReturn.Text, dlg.txtDlvPlace.Text, dlg.txtAgPrice.Text, dlg.txtTax.Text, dlg.txtLoclTax.Text, dlg.txtTotal.Text})
                    dlg.cboxClass.SelectedIndex = 0
                    dlg.cboxNumPlate.SelectedIndex = 0
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                    ' After the save the picker lists no rows, and the pre-booking itself ends
                    ' with Del_Flag Y.
                    Drive(Of prebookingSelect)(Sub(f) Assert.Equal(0, CType(f.dgPreBooking.DataSource, DataTable).Rows.Count))
                    Handle(dlg, "btnPreBooking_Click")
                End Sub)
            Handle(main, "miIssueVehicle_Click")
        End Using
        Assert.Equal({"Data Saved Successfully..."}, Shown)
        ' The partner commission is 10 percent of 300, which is 30.
        Assert.Equal({"CID0001", "X1", start, 300.0, 345.0, "PRT001", 30.0}, Rows("SELECT Cust_ID, Car_Num_Plate, Cont_Start, Ag_price, Total_Charge, prtnr_ID, prtnr_Commisn FROM CONTRACT WHERE Cont_ID = 'A1001'")(0).ItemArray)
        Assert.Equal("Y", Scalar("SELECT Del_Flag FROM PRE_BOOKING"))
    End Sub

    ' Make Payments in a booking edited from the popup: the payment row clicked, its amount or
    ' card changed and Edit, which keeps the card-commission expense in step (updated, dropped
    ' for cash, added again for a card) and the contract's deposit and amount due.
    <Fact>
    Public Sub PaymentRowIsEditedWithItsCommissionAndTheContract()
        Booked()
        Dim listed As Integer
        ' The expense rows as "id=cost", with cost rounded to two places, or Nothing when there is
        ' no row; SingleOrDefault fails if a second row appears.
        Dim commission = Function() Rows("SELECT Expns_Id, Expns_Cost FROM DTL_EXPENSE").Cast(Of DataRow)().Select(Function(r) r(0) & "=" & Math.Round(CDbl(r(1)), 2)).SingleOrDefault()
        Using main As New Form1
            main.Show()
            Click(main)
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    Handle(dlg, "btnEdit_Click")
                    ' Three edits in turn, each through a new frmPay: VISA 80 gives a 3 percent
                    ' commission of 2.4 on the same expense row, cash drops the row, and AMEX 50
                    ' adds it again at 4 percent, which is 2.
                    For Each change In {"VISA 80", "CASH 80", "AMEX 50"}
                        Answer(Sub(f)
                                   Dim p As frmPay = CType(f, frmPay)
                                   Handle(p, "dgPayDtl_Click")
                                   p.lbPaymentType.SelectedItem = change.Split(" "c)(0)
                                   p.txtAmount.Text = change.Split(" "c)(1)
                                   Handle(p, "btnEdit_Click")
                                   ' For cash, the row is clicked and edited a second time, and
                                   ' the grid must still list one payment.
                                   If change = "CASH 80" Then
                                       Handle(p, "dgPayDtl_Click")
                                       Handle(p, "btnEdit_Click")
                                       listed = CType(p.dgPayDtl.DataSource, DataTable).Rows.Count
                                   End If
                                   f.DialogResult = DialogResult.OK
                               End Sub)
                        Handle(dlg, "btnPayment_Click")
                        If change = "VISA 80" Then Assert.Equal("EXP0000001=2.4", commission())
                        If change = "CASH 80" Then Assert.Equal({Nothing, 1}, {commission(), listed})
                    Next
                    ' The deposit follows the last edit, 50, leaving 230 - 50 = 180 due.
                    Assert.Equal({"50", "180"}, {dlg.txtDeposit.Text, dlg.txtDue.Text})
                End Sub)
            RightClick(main, "0-A1001-B")
            ' Edit Reservation on the booking's popup opens the dialog driven above.
            main.popEditRes.PerformClick()
        End Using
        Assert.Equal({50.0, 180.0, "AMEX"}, Rows("SELECT Payment, Amount, Dep_Type FROM PAYMENT_DETAILS")(0).ItemArray)
        ' The re-added expense keeps the first ID, EXP0000001, with AMEX's 4 percent of 50.
        Assert.Equal("EXP0000001=2", commission())
        Assert.Equal({50.0, 180.0}, Rows("SELECT Deposite, Net_Due_Charge FROM CONTRACT")(0).ItemArray)
    End Sub

    ' A lower price in an edited booking leaves money to give back: Refund... pays it out and
    ' Save records it as a negative payment with the contract's deposit lowered.
    <Fact>
    Public Sub RefundAfterALowerPrice()
        Booked()
        Using main As New Form1
            main.Show()
            Click(main)
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    Handle(dlg, "btnEdit_Click")
                    ' A price of 50 gives tax 5, local tax 2.5 and a total of 57.5. With 100
                    ' already paid, 57.5 - 100 = -42.5 is owed back, and the payment button
                    ' becomes Refund....
                    dlg.txtAgPrice.Text = "50"
                    Handle(dlg, "txtAgPrice_LostFocus")
                    Assert.Equal({"57.5", "-42.5", "Refund..."}, {dlg.txtTotal.Text, dlg.txtDue.Text, dlg.btnPayment.Text})
                    ' A refund of 50, more than the 42.5 owed, leaves the due unchanged; the 42.5
                    ' refund is the one Save records.
                    Pay(dlg, "CASH", "50")
                    Assert.Equal("-42.5", dlg.txtDue.Text)
                    Pay(dlg, "CASH", "42.5")
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                End Sub)
            ' The Edit Reservation menu item opens the dialog for the booking that Click selected.
            main.miEditReservation.PerformClick()
        End Using
        ' The deposit drops by the refund, 100 - 42.5 = 57.5, which equals the total, so nothing
        ' is due.
        Assert.Equal({57.5, 57.5, 0.0}, Rows("SELECT Total_Charge, Deposite, Net_Due_Charge FROM CONTRACT")(0).ItemArray)
        ' The refund is the second payment, PAY00002, stored as a negative amount.
        Assert.Equal({-42.5, "CASH", "Amount Refunded"}, Rows("SELECT Payment, Dep_Type, Details FROM PAYMENT_DETAILS WHERE Payment_ID = 'PAY00002'")(0).ItemArray)
    End Sub

    ' Edit Booking (menu, then toolbar) loads the clicked booking; Revert puts back what Edit
    ' found; new dates keep the number, a new class renumbers it with its payment and expense.
    <Fact>
    Public Sub EditBookingRevertNewDatesAndNewClass()
        Booked()
        Shown.Clear()
        Using main As New Form1
            main.Show()
            Click(main)
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    ' An existing booking fills the dialog from A1001: class A, number 1001, total
                    ' 230.
                    Assert.Equal({"Al", "X1", D(Day1), D(Day1.AddDays(2)), "A", "1001", "230"},
                                 {dlg.txtName.Text, dlg.cboxNumPlate.Text, dlg.txtStart.Text, dlg.txtReturn.Text, dlg.cboxClass.Text, dlg.lblBNo.Text, dlg.txtTotal.Text})
                    Handle(dlg, "btnEdit_Click")
                    dlg.txtName.Text = "Zed"
                    Handle(dlg, "btnRevert_Click")
                    Assert.Equal("Al", dlg.txtName.Text)
                    Handle(dlg, "btnEdit_Click")
                    ' A new return day keeps the number A1001; only Cont_End changes.
                    Answer(Pick(Day1.AddDays(4)))
                    Handle(dlg, "btnDtReturn_Click")
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                End Sub)
            main.miEditReservation.PerformClick()
            Assert.Equal(Day1.AddDays(4), Scalar("SELECT Cont_End FROM CONTRACT WHERE Cont_ID = 'A1001'"))
            Click(main)
            Drive(Of dialogIssueVehicle)(
                Sub(dlg)
                    Handle(dlg, "btnEdit_Click")
                    ' Class B's start of 2000 makes its first number 2001. Saving renumbers the
                    ' contract to B2001, and its payment and expense follow.
                    dlg.cboxClass.SelectedIndex = 1
                    Assert.Equal("2001", dlg.lblBNo.Text)
                    Answer(Ok)
                    Handle(dlg, "btnSave_Click")
                End Sub)
            ' Toolbar button 1 opens the booking Click selected, running the action queued above.
            Toolbar(main, 1)
            ' The planner label takes the new contract number.
            Assert.Equal("Al", main.Controls.Find("0-B2001-B", True).Single().Text)
        End Using
        Assert.Equal({"Data Saved Successfully...", "Data Saved Successfully..."}, Shown)
        Assert.Equal({"B2001", Day1, Day1.AddDays(4)}, Rows("SELECT Cont_ID, Cont_Start, Cont_End FROM CONTRACT")(0).ItemArray)
        Assert.Equal("B2001", Scalar("SELECT Pay_Id FROM PAYMENT_DETAILS"))
        Assert.Equal("B2001", Scalar("SELECT Cont_ID FROM DTL_EXPENSE"))
    End Sub

    ' A click selects a booking and a hover shows it; with UnLock pushed a drag to the next car
    ' and day, then a drag of its right edge, move the contract with its payment and expense
    ' rows; an edge dragged over another booking is refused.
    <Fact>
    Public Sub PlannerClickHoverDragAndEdge()
        ' A second car, X2, with booking A1002 from Day1 + 8 to Day1 + 9; the last edge drag runs
        ' into it.
        Booked("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X2', 'Van', 'N')",
               "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, prtnr_Commisn, Del_Flag) VALUES ('CRM001', 'A1002', 'CID0001', 'X2', CDate('" & D(Day1.AddDays(8)) & "'), CDate('" & D(Day1.AddDays(9)) & "'), 0, 'N')")
        Shown.Clear()
        Using main As New Form1
            main.Show()
            ' Under a day-first date setting the booking's own month is recoloured.
            Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            Dim label As Label = Click(main)
            ' The culture is put back at once, so D and the later date asserts use the test's own
            ' setting.
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Assert.Equal(Drawing.Color.Thistle, label.BackColor)
            ' Selecting a booking enables toolbar buttons 4 and 7 and the Cut and Delete menu
            ' items.
            Assert.True(main.ToolBar1.Buttons(4).Enabled AndAlso main.ToolBar1.Buttons(7).Enabled AndAlso main.miCutReservation.Enabled AndAlso main.miDeleteReservation.Enabled)
            Raise(label, "MouseHover", EventArgs.Empty)
            ' Hovering shows the booking's person and start date in the status bar's second panel.
            Assert.StartsWith("Booking person: Al Start Date: " & Day1.ToString, main.StatusBar1.Panels(1).Text)
            ' Button 3 is UnLock; the drags below move bookings with it pushed.
            main.ToolBar1.Buttons(3).Pushed = True
            ' 26 pixels right and 26 down move the booking one day later and onto the next car,
            ' X2: Day1 + 1 to Day1 + 3.
            Drag(main, 26, 26)
            Assert.Equal({"X2", Day1.AddDays(1), Day1.AddDays(3)}, Rows("SELECT Car_Num_Plate, Cont_Start, Cont_End FROM CONTRACT WHERE Cont_ID = 'A1001'")(0).ItemArray)
            ' The payment and expense rows follow the move, taking the new car and the new start
            ' day as their date.
            Assert.Equal({"X2", Day1.AddDays(1)}, Rows("SELECT Car_Num_Plate, Pay_Date FROM PAYMENT_DETAILS")(0).ItemArray)
            Assert.Equal({"X2", Day1.AddDays(1)}, Rows("SELECT Car_Num_Plate, Expns_Date FROM DTL_EXPENSE")(0).ItemArray)
            ' Dragging the right edge 78 pixels, three days, moves only the end, from Day1 + 3 to
            ' Day1 + 6.
            Drag(main, 78, 0, True)
            Assert.Equal(Day1.AddDays(6), Scalar("SELECT Cont_End FROM CONTRACT WHERE Cont_ID = 'A1001'"))
            Dim width As Integer = main.Controls.Find("0-A1001-B", True).Single().Width
            Answer(Ok)
            ' Another 52 pixels, two days, would end the booking on Day1 + 8, where A1002 starts
            ' on X2. The overlap is refused, and the label's width and the end date stay as they
            ' were.
            Drag(main, 52, 0, True)
            Assert.Equal({"Overlapping Reservation is not Allowed..."}, Shown)
            Assert.Equal(width, main.Controls.Find("0-A1001-B", True).Single().Width)
            Assert.Equal(Day1.AddDays(6), Scalar("SELECT Cont_End FROM CONTRACT WHERE Cont_ID = 'A1001'"))
        End Using
    End Sub

    ' Cut and Paste onto an empty cell by the menu, the toolbar and the popup; then Delete. The
    ' month holds three more bookings, and only the current bookings keep a label.
    <Fact>
    Public Sub PlannerCutPasteAndDelete()
        ' A one-day booking on the given car, from Day1 + day to the day after.
        Dim other = Function(id As String, plate As String, day As Integer) "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', '" & id & "', 'CID0001', '" & plate & "', CDate('" & D(Day1.AddDays(day)) & "'), CDate('" & D(Day1.AddDays(day + 1)) & "'), 'N')"
        ' A1002 and A1003 fill both cars at Day1 + 23 and A1004 sits on X1 at Day1 + 12; the
        ' pastes below avoid them.
        Booked("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X2', 'Van', 'N')",
               other("A1002", "X1", 23), other("A1003", "X2", 23), other("A1004", "X1", 12))
        ' Empty cells in Day1's month; as the pastes show, row 1 is X1 and row 2 is X2.
        Dim cell = Function(row As Integer, day As Integer) row & "-" & day & "-" & Day1.Month & "-" & Day1.Year
        Dim place = Function() Rows("SELECT Car_Num_Plate, Cont_Start, Cont_End FROM CONTRACT WHERE Cont_ID = 'A1001'")(0).ItemArray
        Using main As New Form1
            main.Show()
            Click(main)
            main.miCutReservation.PerformClick()
            ' After Cut, a click on X2's cell for day 10 and Paste: the booking keeps its two days
            ' and starts on day 10, which is Day1 + 8.
            Raise(main.Controls.Find(cell(2, 10), True).Single(), "Click", EventArgs.Empty)
            main.miPasteReservation.PerformClick()
            Assert.Equal({"X2", Day1.AddDays(8), Day1.AddDays(10)}, place())
            Click(main)
            ' Button 4 cuts and button 6 pastes; X1's cell for day 20 gives Day1 + 18 to Day1 +
            ' 20.
            Toolbar(main, 4)
            Raise(main.Controls.Find(cell(1, 20), True).Single(), "Click", EventArgs.Empty)
            Toolbar(main, 6)
            Assert.Equal({"X1", Day1.AddDays(18), Day1.AddDays(20)}, place())
            Click(main)
            RightClick(main, "0-A1001-B")
            main.popCutRes.PerformClick()
            RightClick(main, cell(2, 5))
            ' Pasting from the popup onto X2's day 5 gives Day1 + 3 to Day1 + 5.
            Assert.True(main.popPasteRes.Enabled)
            main.popPasteRes.PerformClick()
            Assert.Equal({"X2", Day1.AddDays(3), Day1.AddDays(5)}, place())
            Click(main)
            RightClick(main, "0-A1001-B")
            main.popDeleteRes.PerformClick()
            ' Booking labels are sought two levels below each month tab page.
            Dim labels As IEnumerable(Of Control) = main.monthTab.TabPages.Cast(Of Control)().SelectMany(Function(p) p.Controls.Cast(Of Control)()).SelectMany(Function(p) p.Controls.Cast(Of Control)())
            Assert.Equal({"A1002", "A1003", "A1004"}, labels.Where(Function(c) TypeOf c Is Label AndAlso c.Name.EndsWith("-B")).Select(Function(c) c.Name.Split("-"c)(1)).OrderBy(Function(n) n))
        End Using
        ' The deleted contract takes its payment and expense rows with it, so the three counts add
        ' up to 0.
        Assert.Equal(0L, Scalar("SELECT (SELECT count(*) FROM CONTRACT WHERE Cont_ID = 'A1001') + (SELECT count(*) FROM PAYMENT_DETAILS) + (SELECT count(*) FROM DTL_EXPENSE)"))
    End Sub

    ' Next Year, Previous Year and Current Month by menu and toolbar, the month tabs, and the
    ' Tool Bar and Status Bar toggles.
    <Fact>
    Public Sub YearNavigationMonthTabsAndToggles()
        ' A second booking on 5 January of next year, seen only after moving a year ahead.
        Dim later As New Date(Day1.Year + 1, 1, 5)
        Booked("INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', 'A1002', 'CID0001', 'X1', CDate('" & D(later) & "'), CDate('" & D(later.AddDays(1)) & "'), 'N')")
        ' Two digits counting the labels of A1001 and of A1002: "10" means this year is shown,
        ' "01" next year.
        Dim shown = Function(main As Form1) main.Controls.Find("0-A1001-B", True).Length & main.Controls.Find("0-A1002-B", True).Length
        Using main As New Form1
            main.Show()
            Assert.Equal("10", shown(main))
            main.miNextYear.PerformClick()
            Assert.Equal("01", shown(main))
            ' The first status panel ends with the year shown.
            Assert.EndsWith(CStr(later.Year), main.StatusBar1.Panels(0).Text)
            ' Toolbar button 8 goes back a year, and button 10 goes forward.
            Toolbar(main, 8)
            Assert.Equal("10", shown(main))
            Toolbar(main, 10)
            Assert.Equal("01", shown(main))
            main.miPrevYear.PerformClick()
            Assert.Equal("10", shown(main))
            Click(main)
            main.miCutReservation.PerformClick()
            ' Back in this year, X1's cell for day 10 takes the pasted booking at Day1 + 8.
            Raise(main.Controls.Find("1-10-" & Day1.Month & "-" & Day1.Year, True).Single(), "Click", EventArgs.Empty)
            main.miPasteReservation.PerformClick()
            Assert.Equal(Day1.AddDays(8), Scalar("SELECT Cont_Start FROM CONTRACT WHERE Cont_ID = 'A1001'"))
            ' Tab index i is month i + 1, so (Month + 5) Mod 12 picks the month six ahead,
            ' wrapping past December. For September it gives index 2, March.
            main.monthTab.SelectedIndex = (Day1.Month + 5) Mod 12
            Assert.Equal(MonthName((Day1.Month + 5) Mod 12 + 1) & "-" & Day1.Year, main.StatusBar1.Panels(0).Text)
            main.miCurrentMonth.PerformClick()
            Assert.Equal(Day1.Month - 1, main.monthTab.SelectedIndex)
            main.monthTab.SelectedIndex = (Day1.Month + 5) Mod 12
            ' Toolbar button 9, like Current Month, selects the current month's tab again.
            Toolbar(main, 9)
            Assert.Equal(Day1.Month - 1, main.monthTab.SelectedIndex)
            main.miToggleToolBar.PerformClick()
            main.miToggleStatusBar.PerformClick()
            ' Each toggle hides its bar, and a second click shows it again.
            Assert.False(main.ToolBar1.Visible OrElse main.StatusBar1.Visible)
            main.miToggleToolBar.PerformClick()
            main.miToggleStatusBar.PerformClick()
            Assert.True(main.ToolBar1.Visible AndAlso main.StatusBar1.Visible)
        End Using
    End Sub

    ' The grid tabs list today's deliveries and returns (and those of a picked date), the cars
    ' rented out in a range or all of them, and the pre-bookings still to come.
    <Fact>
    Public Sub GridTabsListTheirRows()
        Dim today As Date = Date.Today
        ' A booking on X1 from start to finish for CID0001.
        Dim contract = Function(id As String, start As Date, finish As Date) "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', '" & id & "', 'CID0001', 'X1', CDate('" & D(start) & "'), CDate('" & D(finish) & "'), 'N')"
        ' A1002 starts today, A1003 ran for 40 days ending today, and A1004 runs 10 to 12 days
        ' ahead. The pre-booking, 3 to 4 days ahead at 90, belongs to the customer Pre.
        Master(contract("A1002", today, today.AddDays(1)), contract("A1003", today.AddDays(-40), today), contract("A1004", today.AddDays(10), today.AddDays(12)),
               "INSERT INTO PRE_BOOKING (Business_ID, PreBook_ID, Cust_ID, Car_type, PreBook_Start, PreBook_End, AgPrice_Period, Del_Flag) VALUES ('CRM001', 'PBN0001', 'CID0002', 'Van', CDate('" & D(today.AddDays(3)) & "'), CDate('" & D(today.AddDays(4)) & "'), 90, 'N')",
               "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, PreBook_ID, Del_Flag) VALUES ('CRM001', 'CID0002', 'Pre', 'PBN0001', 'N')")
        ' Columns 2 and 3 of each listed row as start>end, joined with spaces; CStr writes dates
        ' in the current culture, as span does.
        Dim ids = Function(grid As DataGrid) String.Join(" ", CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(2)) & ">" & CStr(r(3))))
        Dim span = Function(start As Integer, finish As Integer) CStr(today.AddDays(start)) & ">" & CStr(today.AddDays(finish))
        Using main As New Form1
            main.Show()
            ' Tab 1 lists today's deliveries, only A1002; picking day 10 lists A1004.
            main.reportsTab.SelectedIndex = 1
            Assert.Equal(span(0, 1), ids(main.dgTodayIssue))
            Answer(Pick(today.AddDays(10)))
            Handle(main, "btnTodayIssue_Click")
            Assert.Equal(span(10, 12), ids(main.dgTodayIssue))
            ' Tab 2 lists returns: A1003 ends today, and A1004 ends on the picked day 12.
            main.reportsTab.SelectedIndex = 2
            Assert.Equal(span(-40, 0), ids(main.dgTodayReturn))
            Answer(Pick(today.AddDays(12)))
            Handle(main, "btnTodayReturn_Click")
            Assert.Equal(span(10, 12), ids(main.dgTodayReturn))
            ' Tab 3 lists cars out. The range from 45 to 35 days ago keeps only A1003, which
            ' started within it.
            main.reportsTab.SelectedIndex = 3
            Assert.Contains(span(0, 1), ids(main.dgRentOut))
            Assert.Contains(span(-40, 0), ids(main.dgRentOut))
            Answer(Pick(today.AddDays(-45)))
            Handle(main, "btnRentOutStart_Click")
            Answer(Pick(today.AddDays(-35)))
            Handle(main, "btnRentOutEnDt_Click")
            Assert.Equal(span(-40, 0), ids(main.dgRentOut))
            ' Show All lists all three contracts, and clearing it brings back the range's single
            ' row.
            main.cbShowAll.Checked = True
            Assert.Equal(3, CType(main.dgRentOut.DataSource, DataTable).Rows.Count)
            ' Row 2 is made current while three rows are listed, so clearing Show All rebinds the
            ' grid while a row past the end of the shorter list is selected.
            Press(main.dgRentOut, 2)
            main.cbShowAll.Checked = False
            Assert.Equal(span(-40, 0), ids(main.dgRentOut))
            Press(main.dgRentOut, 0)
            main.reportsTab.SelectedIndex = 4
            ' Columns 0, 1 and 4 of the pre-booking row: its ID, the customer's name and the 90
            ' given as AgPrice_Period.
            Assert.Equal({"PBN0001", "Pre", "90"}, CType(main.dgExitPreBook.DataSource, DataTable).Rows(0).ItemArray.Where(Function(v, i) i = 0 OrElse i = 1 OrElse i = 4).Select(Function(v) CStr(v)))
        End Using
    End Sub
End Class
