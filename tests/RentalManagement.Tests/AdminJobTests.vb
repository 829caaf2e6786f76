' The Admin jobs (configuration, vehicles, partners, purge) and Report > Customer..., driven
' through each form's own handlers on a fresh database.
Public Class AdminJobTests
    ''' <summary>
    ''' One car, X1 of type Van and not deleted, so the contract, payment and expense rows on X1 in
    ''' the vehicle and purge tests have a car to belong to.
    ''' </summary>
    Private Const Car As String = "INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')"
    ''' <summary>
    ''' The customer CID0001, named Bo, whom Contract books; the purge test needs one row in
    ''' CUSTOMER.
    ''' </summary>
    Private Const Customer As String = "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name) VALUES ('CRM001', 'CID0001', 'Bo')"
    ''' <summary>
    ''' Contract A1001 for CID0001 on X1. Its dates go through the SQL function CDate, so they are
    ''' read in the current culture and stored as date text. In the configuration test, this booking
    ''' is why Reset refuses class A.
    ''' </summary>
    Private Const Contract As String = "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', 'A1001', 'CID0001', 'X1', CDate('1/2/2026'), CDate('1/4/2026'), 'N')"

    ''' <summary>
    ''' Answers the calendar window: the day text goes into Label1, where the calling form reads the
    ''' picked date, and Yes closes the window as a pick would.
    ''' </summary>
    Private Shared Function Pick(ByVal day As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, myCalendar).Label1.Text = day
                   f.DialogResult = DialogResult.Yes
               End Sub
    End Function

    <Fact>
    Public Sub ConfigurationSavesBusinessTaxAndClasses()
        ' MST_BUSINESS is emptied so the first Save must write the business row itself; the
        ' asserts then find it under Business_ID CRM001.
        FreshDatabase("DELETE FROM MST_BUSINESS", Contract)
        ' Cleared because the final assert compares the whole list of messages this test produced,
        ' in order.
        Shown.Clear()
        Using f As New frmConfiguration
            f.Show()
            f.txtBusiness.Text = "Cars" : f.txtAddress.Text = "Main St" : f.txtphone1.Text = "555"
            ' Only the chosen file's path is stored, so an empty file named logo.bmp in the temp
            ' folder is enough, and the assert checks only the path's end.
            Dim logo As String = IO.Path.Combine(IO.Path.GetTempPath(), "logo.bmp")
            IO.File.WriteAllText(logo, "")
            f.OpenFileDialog1.FileName = logo
            Answer(Sub(d)
                       ' Mono's file dialog takes the Open button's click; it is clicked until the dialog closes.
                       Dim accept As New Timer With {.Interval = 100}
                       AddHandler accept.Tick, Sub()
                                                   ' Once the dialog is hidden the timer stops itself,
                                                   ' so it never presses the accept button of a window
                                                   ' opened later.
                                                   If d.Visible Then CType(d.AcceptButton, Button).PerformClick() Else accept.Stop()
                                               End Sub
                       accept.Start()
                   End Sub)
            Handle(f, "btnSelect_Click")
            ' Each Ok answers the "Data Saved Successfully..." box of the Save that follows. These
            ' three boxes are the first three entries of the final list.
            Answer(Ok)
            Handle(f, "btnSave_Click")
            ' Edit, then a second Save with a new name: the first row read back must show "Cars
            ' Ltd" and keep the phone from the first Save.
            Handle(f, "btnEdit_Click")
            f.txtBusiness.Text = "Cars Ltd"
            Answer(Ok)
            Handle(f, "btnSave_Click")
            Dim business As DataRow = Rows("SELECT Business_ID, Business_Name, Tel_No1, Business_Logo FROM MST_BUSINESS")(0)
            Assert.Equal({"CRM001", "Cars Ltd", "555"}, {business(0), business(1), business(2)})
            Assert.EndsWith("logo.bmp", CStr(business(3)))

            ' The same btnSave_Click saves whatever the selected tab holds: tab 1 writes MST_TAX
            ' here, and tab 2 below writes CLASS.
            f.tabConfig.SelectedIndex = 1
            f.txtLocalTax.Text = "2" : f.txtTax.Text = "10.5" : f.txtVisa.Text = "3" : f.txtMaster.Text = "2.5" : f.txtAmex.Text = "4"
            Answer(Ok)
            Handle(f, "btnSave_Click")
            ' The five rates come back in the order selected and are compared as Double, so the
            ' decimals 10.5 and 2.5 must survive the save.
            Assert.Equal({2.0, 10.5, 3.0, 2.5, 4.0}, Rows("SELECT LocTax_Rate, Tax_Rate, VISA_Commisn, MASTER_Commisn, AMEX_Commisn FROM MST_TAX")(0).ItemArray.Select(Function(v) CDbl(v)).ToArray())

            f.tabConfig.SelectedIndex = 2
            ' Class "1" is refused because it is not a letter, then class B with start "x" because
            ' it is not a positive integer. Each refusal is answered Ok and lands in Shown.
            f.txtClass.Text = "1" : f.txtStartNumber.Text = "2000"
            Answer(Ok)
            Handle(f, "btnSave_Click")
            f.txtClass.Text = "B" : f.txtStartNumber.Text = "x"
            Answer(Ok)
            Handle(f, "btnSave_Click")
            f.txtStartNumber.Text = "2000"
            ' With a valid start, class B is saved and, as the final list shows, no message
            ' appears, so no answer is queued.
            Handle(f, "btnSave_Click")
            f.txtStartNumber.Text = "3000"
            ' Saving B again finds it already present. Yes to the replace question overwrites its
            ' start, which reads back as the Long 3000 that SQLite gives for an integer column.
            Answer(Yes)
            Handle(f, "btnSave_Click")
            Assert.Equal(3000L, Scalar("SELECT start FROM CLASS WHERE Class = 'B'"))
            ' Row 0 is class A, which holds booking A1001, so Reset is refused and Ok closes that
            ' message.
            f.dgClass.CurrentRowIndex = 0
            Answer(Ok)
            Handle(f, "btnReset_Click")
            ' With row 1, class B, chosen, Yes confirms the delete question; B goes and only A is
            ' left.
            Press(f.dgClass, 1)
            Answer(Yes)
            Handle(f, "btnReset_Click")
            Press(f.dgClass, 0)
            Assert.Equal({"A"}, Rows("SELECT Class FROM CLASS").Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            ' All eight messages in the order they appeared; the successful class save adds none.
            Assert.Equal({"Data Saved Successfully...", "Data Saved Successfully...", "Data Saved Successfully...",
                          "Only Alphabet is Required for the Class", "Enter Valid Start Number (positive integer Only)",
                          "Class Already Exist.Do you want to Replace?", "Cannot Delete Class. There are Bookings for this class",
                          "Are you Sure? Delete this Class."}, Shown.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub VehicleInsertEditFindAndPlanner()
        ' Besides X1's contract, a payment and an expense on X1, so a renamed plate can be checked
        ' in all three tables.
        FreshDatabase(Car, Customer, Contract,
                      "INSERT INTO PAYMENT_DETAILS (Payment_ID, Pay_Id, Car_Num_Plate) VALUES ('PAY00001', 'A1001', 'X1')",
                      "INSERT INTO DTL_EXPENSE (Expns_Id, Car_Num_Plate) VALUES ('EXP0000001', 'X1')")
        Shown.Clear()
        Using main As New Form1
            main.Show()
            ' Runs when miVehicle_Click below opens the Vehicle window modally; every step inside
            ' happens while that window is open.
            Answer(Sub(d)
                       Dim v As Vehicle = CType(d, Vehicle)
                       Handle(v, "btnInsert_Click")
                       v.txtBrand.Text = "Sedan" : v.txtNumber.Text = "Y2" : v.txtPower.Text = "1600"
                       v.txtValue.Text = "20000" : v.txtDeposit.Text = "500" : v.txtNoPayment.Text = "12" : v.txtValuePayment.Text = "900"
                       v.cBoxAvailable.Checked = True
                       ' Five answers are used in order: four calendar picks for the four date
                       ' buttons called next, then Ok for the save message.
                       Answer(Pick("3/1/2026"), Pick("3/1/2027"), Pick("2/15/2026"), Pick("2/20/2026"), Ok)
                       Handle(v, "btnInsStart_Click") : Handle(v, "btnInsEnd_Click")
                       Handle(v, "btnDtPurchase_Click") : Handle(v, "btnDtLicense_Click")
                       Handle(v, "btnSave_Click")
                       ' Revert after Save still shows Y2, so Revert restores the saved record.
                       Handle(v, "btnRevert_Click")
                       Assert.Equal({"Y2", "1600"}, {v.txtNumber.Text, v.txtPower.Text})
                       ' With only X1 and Y2 present, Next from Y2 stays on Y2 and Prev reaches
                       ' X1.
                       Handle(v, "btnNext_Click")
                       Assert.Equal("Y2", v.txtNumber.Text)
                       Assert.Equal(#3/1/2026#, CDate(v.txtInsStart.Text))
                       Handle(v, "btnPrev_Click")
                       Assert.Equal("X1", v.txtNumber.Text)
                       ' X1 is renamed X9 with Available cleared. After this Save, X9 has Del_Flag
                       ' Y and the contract, payment and expense rows all show X9.
                       Handle(v, "btnEdit_Click")
                       v.txtNumber.Text = "X9"
                       Handle(v, "txtNumber_GotFocus")
                       v.cBoxAvailable.Checked = False
                       Answer(Ok)
                       Handle(v, "btnSave_Click")
                       Handle(v, "btnInsert_Click")
                       ' "y2" differs from the saved Y2 only in case, yet Save refuses it with
                       ' "Duplicate Car Number!". Revert then returns to X9, whose power was never
                       ' set.
                       v.txtBrand.Text = "Van" : v.txtNumber.Text = "y2" : v.txtPower.Text = "999"
                       Answer(Ok)
                       Handle(v, "btnSave_Click")
                       Handle(v, "btnRevert_Click")
                       Assert.Equal({"X9", ""}, {v.txtNumber.Text, v.txtPower.Text})
                       ' Find with "Y" and then with "X", each answered Yes, loads Y2's record and
                       ' then X9's.
                       v.txtSearch.Text = "Y"
                       Answer(Yes)
                       Handle(v, "btnFind_Click")
                       Assert.Equal({"Sedan", "1600"}, {v.txtBrand.Text, v.txtPower.Text})
                       v.txtSearch.Text = "X"
                       Answer(Yes)
                       Handle(v, "btnFind_Click")
                       Assert.Equal({"Van", ""}, {v.txtBrand.Text, v.txtPower.Text})
                       v.Close()
                   End Sub)
            Handle(main, "miVehicle_Click")
            Assert.Equal(1, main.monthTab.TabPages(0).Controls.OfType(Of VScrollBar)().Count())
            ' Planner row labels are named plate@row and show type#plate#: X9 on row 1 and Y2 on
            ' row 2.
            Assert.Equal({"Van#X9#", "Sedan#Y2#"}, {main.Controls.Find("X9@1", True).First().Text, main.Controls.Find("Y2@2", True).First().Text})
            Dim car As DataRow = Rows("SELECT Car_Type, Engn_Pwr, Cost, Deposit, No_pmt, Pay_Amt, Insurance_Start, Insurance_End, Dt_Purchase, Dt_License, Del_Flag FROM MST_CAR WHERE Car_Num_Plate = 'Y2'")(0)
            ' Engn_Pwr comes back as text, money and count fields as Double, and the four picked
            ' dates as dates; Del_Flag is N because Y2 stayed available.
            Assert.Equal(New Object() {"Sedan", "1600", 20000.0, 500.0, 12.0, 900.0, #3/1/2026#, #3/1/2027#, #2/15/2026#, #2/20/2026#, "N"}, car.ItemArray)
            Assert.Equal("Y", Scalar("SELECT Del_Flag FROM MST_CAR WHERE Car_Num_Plate = 'X9'"))
            For Each table As String In {"CONTRACT", "PAYMENT_DETAILS", "DTL_EXPENSE"}
                Assert.Equal("X9", Scalar("SELECT Car_Num_Plate FROM " & table))
            Next
            Assert.Equal({"Data Saved Successfully...", "Data Saved Successfully...", "Duplicate Car Number!"}, Shown.ToArray())
        End Using
    End Sub

    ' On a fresh database holding rows: Insert, the fields, then Save; an error box from the save
    ' is answered too.
    Private Shared Sub InsertAndSave(Of T As {Form, New})(ByVal rows() As String, ByVal fill As Action(Of T))
        FreshDatabase(rows)
        Using form As New T
            form.Show()
            Handle(form, "btnInsert_Click")
            fill(form)
            ' The timer that Answer returns is stopped after Save, ending the answers whether or
            ' not a second box was needed.
            Dim answers As Timer = Answer(Ok, Ok)
            Handle(form, "btnSave_Click")
            answers.Stop()
        End Using
    End Sub

    <Fact>
    Public Sub PartnerInsertEditFindDelete()
        ' No extra rows, so the two partners inserted get the first IDs, PRT001 and PRT002, in
        ' order.
        FreshDatabase()
        Shown.Clear()
        Using p As New Partner
            p.Show()
            For Each name As String In {"Ann", "Ben"}
                Handle(p, "btnInsert_Click")
                p.txtName.Text = name : p.txtContact.Text = "555" : p.txtCommission.Text = "5"
                Answer(Ok)
                Handle(p, "btnSave_Click")
                Assert.Equal(name, p.txtName.Text)
            Next
            Assert.Equal({"PRT001", "PRT002"}, Rows("SELECT prtnr_ID FROM MST_PARTNER ORDER BY prtnr_ID").Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            Handle(p, "btnPrev_Click")
            Assert.Equal("Ann", p.txtName.Text)
            Handle(p, "btnNext_Click")
            Assert.Equal("Ben", p.txtName.Text)
            Handle(p, "btnEdit_Click")
            p.txtCommission.Text = "7.5"
            Answer(Ok)
            Handle(p, "btnSave_Click")
            ' The edited commission is stored under PRT002 as the number 7.5.
            Assert.Equal(7.5, Scalar("SELECT prtnr_Commisn FROM MST_PARTNER WHERE prtnr_ID = 'PRT002'"))
            ' Lower-case "be" finds Ben alone, so the search ignores case and matches part of a
            ' name; "*" then lists every partner again.
            p.txtFind.Text = "be"
            Handle(p, "btnFind_Click")
            Assert.Equal(1, p.dgPartner.BindingContext(p.dgPartner.DataSource).Count)
            p.txtFind.Text = "*"
            Handle(p, "btnFind_Click")
            Press(p.dgPartner, 1)
            Handle(p, "dgPartner_Click")
            Assert.Equal("Ben", p.txtName.Text)
            ' Yes confirms the delete and Ok closes the message after it. Ben is only marked
            ' Del_Flag Y, and the form falls back to Ann.
            Answer(Yes, Ok)
            Handle(p, "btnDelete_Click")
            Press(p.dgPartner, 0)
            Assert.Equal("Y", Scalar("SELECT Del_Flag FROM MST_PARTNER WHERE prtnr_ID = 'PRT002'"))
            Assert.Equal("Ann", p.txtName.Text)
        End Using
        ' Past PRT999 the next ID follows PRT1000.
        InsertAndSave(Of Partner)({"INSERT INTO MST_PARTNER (Business_ID, prtnr_ID, prtnr_Name, prtnr_Commisn, Del_Flag) VALUES ('CRM001', 'PRT999', 'Cy', 5, 'N')",
                                   "INSERT INTO MST_PARTNER (Business_ID, prtnr_ID, prtnr_Name, prtnr_Commisn, Del_Flag) VALUES ('CRM001', 'PRT1000', 'Di', 5, 'N')"},
                                  Sub(p)
                                      p.txtName.Text = "Ed" : p.txtCommission.Text = "5"
                                  End Sub)
        ' As text, "PRT999" sorts after "PRT1000", so this checks that the next ID follows the
        ' number and comes out as PRT1001.
        Assert.Equal("Ed", Scalar("SELECT prtnr_Name FROM MST_PARTNER WHERE prtnr_ID = 'PRT1001'"))
    End Sub

    <Fact>
    Public Sub CustomerSearchInsertEditDelete()
        ' Only the contract: CID0001 has a booking before any customer exists, and the first
        ' customer inserted takes that ID and with it that booking.
        FreshDatabase(Contract)
        Shown.Clear()
        Using c As New frmCustomer_Grid
            c.Show()
            For Each name As String In {"Bo", "Cy"}
                Handle(c, "btnInsert_Click")
                c.txtName.Text = name : c.txtPhone.Text = "777"
                Answer(Ok)
                Handle(c, "btnSave_Click")
            Next
            Assert.Equal({"CID0001", "CID0002"}, Rows("SELECT Cust_ID FROM CUSTOMER ORDER BY Cust_ID").Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
            ' Typing in the search box filters the list at once, with no button, leaving only Bo.
            c.txtSearch.Text = "Bo"
            Assert.Equal(1, c.lviewCustomer.Items.Count)
            ' Edit and Delete both act on the selected item, so one is selected before each.
            c.lviewCustomer.Items(0).Selected = True
            Handle(c, "btnEdit_Click")
            c.txtAdrs.Text = "Hill Rd"
            Answer(Ok)
            Handle(c, "btnSave_Click")
            Assert.Equal("Hill Rd", Scalar("SELECT Cust_Adrs FROM CUSTOMER WHERE Cust_ID = 'CID0001'"))
            c.lviewCustomer.Items(0).Selected = True
            Answer(Ok)
            Handle(c, "btnDelete_Click")
            ' Bo owns A1001, so the delete is refused with the number of bookings.
            Assert.Equal("Can not delete Customer! There is 1 booking(s) for this customer", Shown.Last())
            c.txtSearch.Text = "Cy"
            c.lviewCustomer.Items(0).Selected = True
            ' Cy has no booking, so Yes confirms and Cy is marked Del_Flag Y while Bo stays N.
            Answer(Yes)
            Handle(c, "btnDelete_Click")
            Assert.Equal({"N", "Y"}, Rows("SELECT Del_Flag FROM CUSTOMER ORDER BY Cust_ID").Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        End Using
        ' Past CID9999 the next ID follows CID10000.
        InsertAndSave(Of frmCustomer_Grid)({"INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name) VALUES ('CRM001', 'CID9999', 'Bo')",
                                            "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name) VALUES ('CRM001', 'CID10000', 'Cy')"},
                                           Sub(c)
                                               c.txtName.Text = "Di" : c.txtPhone.Text = "777"
                                           End Sub)
        ' As with partners, the ID after CID10000 is CID10001, although "CID9999" sorts after it
        ' as text.
        Assert.Equal("Di", Scalar("SELECT Cust_Name FROM CUSTOMER WHERE Cust_ID = 'CID10001'"))
    End Sub

    <Fact>
    Public Sub PurgeEmptiesTheTablesOnYesOnly()
        ' One row in each of the seven tables that Purge empties.
        FreshDatabase(Car, Customer, Contract,
                      "INSERT INTO MST_PARTNER (Business_ID, prtnr_ID, prtnr_Name) VALUES ('CRM001', 'PRT001', 'Ann')",
                      "INSERT INTO PRE_BOOKING (Business_ID, PreBook_ID, Cust_ID) VALUES ('CRM001', 'PBN0001', 'CID0001')",
                      "INSERT INTO PAYMENT_DETAILS (Payment_ID, Pay_Id, Car_Num_Plate) VALUES ('PAY00001', 'A1001', 'X1')",
                      "INSERT INTO DTL_EXPENSE (Expns_Id, Car_Num_Plate) VALUES ('EXP0000001', 'X1')")
        Dim tables() As String = {"MST_CAR", "CONTRACT", "DTL_EXPENSE", "PRE_BOOKING", "PAYMENT_DETAILS", "CUSTOMER", "MST_PARTNER"}
        Shown.Clear()
        Using main As New Form1
            main.Show()
            ' No keeps every row; Yes, then Ok for the closing message, empties them all and
            ' removes both the car row and the booking label from the planner.
            Answer(No)
            Handle(main, "miPurge_Click")
            Assert.All(tables, Sub(t) Assert.Equal(1L, Scalar("SELECT count(*) FROM " & t)))
            Answer(Yes, Ok)
            Handle(main, "miPurge_Click")
            Assert.All(tables, Sub(t) Assert.Equal(0L, Scalar("SELECT count(*) FROM " & t)))
            Assert.Empty(main.Controls.Find("X1@1", True))
            Assert.Empty(main.Controls.Find("0-A1001-B", True))
            Assert.Equal("All records were deleted.", Shown.Last())
        End Using
    End Sub
End Class
