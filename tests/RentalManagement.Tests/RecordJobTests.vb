' Jobs of the Edit menu (pre-bookings, expenses, miscellaneous transactions) and the bookings list,
' driven through their forms' handlers on a fresh database.
Public Class RecordJobTests
    ''' <summary>
    ''' Builds a reply for a myCalendar dialog: it writes the day in short date form into Label1 and
    ''' closes with Yes, so the handler reads that day as the one picked. The cast fails if the
    ''' dialog raised is not a myCalendar.
    ''' </summary>
    Private Shared Function Pick(ByVal day As Date) As Action(Of Form)
        Return Sub(f)
                   CType(f, myCalendar).Label1.Text = day.ToShortDateString()
                   f.DialogResult = DialogResult.Yes
               End Sub
    End Function

    <Fact>
    Public Sub PreBookingInsertEditDelete()
        ' The Van car gives cboxCarType an entry to select. The business row is changed to CRM002
        ' so the check below proves the save takes Business_ID from MST_BUSINESS and not from a
        ' fixed value.
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')", "UPDATE MST_BUSINESS SET Business_ID = 'CRM002'")
        Dim start As Date = Date.Today.AddDays(2)
        ' Columns are read by position below: 0 is PreBook_ID, 1 is PreBook_End, 2 is Cust_ID and
        ' 3 is Cust_Name, taken from CUSTOMER through the join.
        Dim joined As String = "SELECT b.PreBook_ID, b.PreBook_End, c.Cust_ID, c.Cust_Name FROM PRE_BOOKING b, CUSTOMER c WHERE c.Cust_ID = b.Cust_ID"
        Using form As New PreBooking
            form.Show()
            Handle(form, "btnInsert_Click")
            ' The start is today plus 2 and the end is start plus 3. The txtDays check later
            ' expects "4", so both end days are counted (3 + 1).
            Answer(Pick(start))
            Handle(form, "btnStdate_Click")
            Answer(Pick(start.AddDays(3)))
            Handle(form, "btnEnDate_Click")
            form.cboxCarType.SelectedIndex = 0
            form.txtCustomer.Text = "Ann"
            form.txtPhone.Text = "555"
            ' 14:30 is set as today plus 14.5 hours. It is reset to midnight before the grid
            ' click, so the TimeOfDay check proves the click restores the stored time.
            form.dtpTime.Value = Date.Today.AddHours(14.5)
            Answer(Ok)
            Handle(form, "btnSave_Click")
            Dim saved As DataRow = Rows(joined)(0)
            ' On empty tables the first IDs are PBN0001 and CID0001. The customer Ann is created
            ' by the save itself.
            Assert.Equal("PBN0001", saved(0))
            Assert.Equal("CID0001", saved(2))
            Assert.Equal("CRM002", Scalar("SELECT Business_ID FROM PRE_BOOKING"))

            form.dtpTime.Value = Date.Today
            form.dgPreBooking.CurrentRowIndex = 0
            Handle(form, "dgPreBooking_Click")
            Assert.Equal("Ann", form.txtCustomer.Text)
            Assert.Equal(TimeSpan.FromHours(14.5), form.dtpTime.Value.TimeOfDay)
            Assert.Equal("4", form.txtDays.Text)
            ' After the edit, the same joined row 0 must show the new name from CUSTOMER and the
            ' new end date. So the edit updates the existing customer and pre-booking instead of
            ' adding new ones.
            Handle(form, "btnEdit_Click")
            form.txtCustomer.Text = "Bo"
            Answer(Pick(start.AddDays(5)))
            Handle(form, "btnEnDate_Click")
            Answer(Ok)
            Handle(form, "btnSave_Click")
            saved = Rows(joined)(0)
            Assert.Equal("Bo", saved(3))
            Assert.Equal(start.AddDays(5), saved(1))

            ' The delete is a soft delete: the row stays with Del_Flag 'Y', and the refreshed grid
            ' shows no rows. The grid therefore leaves flagged rows out.
            Answer(Yes)
            Handle(form, "btnDelete_Click")
            Assert.Equal("Y", Scalar("SELECT Del_Flag FROM PRE_BOOKING"))
            Assert.Equal(0, CType(form.dgPreBooking.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PreBookingRefusesBadInputWithItsOwnMessage()
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')")
        ' Messages from earlier tests are cleared so the exact list compared at the end holds only
        ' this test's refusals.
        Shown.Clear()
        Using form As New PreBooking
            form.Show()
            Handle(form, "btnInsert_Click")
            ' The replies line up with the dialogs of the handlers below. Yesterday is refused and
            ' needs an Ok. Today plus 4 is taken as the start. Today plus 3 as the end is refused
            ' as earlier than the start and needs an Ok. The save then refuses the empty end date
            ' and needs the last Ok.
            Answer(Pick(Date.Today.AddDays(-1)), Ok, Pick(Date.Today.AddDays(4)), Pick(Date.Today.AddDays(3)), Ok, Ok)
            Handle(form, "btnStdate_Click")
            Handle(form, "btnStdate_Click")
            Handle(form, "btnEnDate_Click")
            Handle(form, "btnSave_Click")
            ' The end date is written straight into the box. The next save then fails only on the
            ' missing customer name.
            form.txtEnd.Text = Date.Today.AddDays(5).ToShortDateString()
            form.cboxCarType.SelectedIndex = 0
            Answer(Ok)
            Handle(form, "btnSave_Click")
        End Using
        Assert.Equal({"Booking is not Possible at this Date! Select Again.", "End Date Must be Greater than or Equal to Start Date...",
                      "Select end date", "Enter Customer Name"}, Shown)
        ' None of the refused saves may leave a row.
        Assert.Equal(0L, Scalar("SELECT count(*) FROM PRE_BOOKING"))
    End Sub

    ' A row chosen by its header and deleted, then a press on the row left: the grid takes it.
    <Fact>
    Public Sub PreBookingAndExpenseGridsAfterAHeaderChosenDelete()
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')",
                      "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name, Del_Flag) VALUES ('CRM001', 'CID0001', 'A', 'N'), ('CRM001', 'CID0002', 'B', 'N')",
                      "INSERT INTO PRE_BOOKING (Business_ID, PreBook_ID, Cust_ID, Car_type, PreBook_Date, PreBook_Start, PreBook_End, Delivery_Time, Del_Flag) VALUES " &
                      "('CRM001', 'PBN0001', 'CID0001', 'Van', '2026-12-01 00:00:00', '2027-01-01 00:00:00', '2027-01-02 00:00:00', '1900-01-01 10:00:00', 'N'), " &
                      "('CRM001', 'PBN0002', 'CID0002', 'Van', '2026-12-01 00:00:00', '2027-01-01 00:00:00', '2027-01-02 00:00:00', '1900-01-01 10:00:00', 'N')",
                      "INSERT INTO DTL_EXPENSE (Business_ID, Expns_Id, Expns_Date, Expns_Type, Car_Num_Plate, Expns_Cost, Del_Flag) VALUES " &
                      "('CRM001', 'EXP0000001', '2026-01-01 00:00:00', 'Insurance', 'X1', 5, 'N'), ('CRM001', 'EXP0000002', '2026-01-01 00:00:00', 'Insurance', 'X1', 6, 'N')")
        ' Each tuple pairs a form with its grid and the grid's click handler, so the same steps
        ' run on both forms.
        Using pre As New PreBooking, expense As New frmExpense
            For Each pair In {Tuple.Create(Of Form, DataGrid, String)(pre, pre.dgPreBooking, "dgPreBooking_Click"), Tuple.Create(Of Form, DataGrid, String)(expense, expense.dgExpense, "dgExpense_Click")}
                pair.Item1.Show()
                ' Row 1 is chosen and loaded, and the confirmed delete leaves one row. The last
                ' Press on row 0 must then go through on the shrunk table without error.
                Press(pair.Item2, 1)
                Handle(pair.Item1, pair.Item3)
                Answer(Yes)
                Handle(pair.Item1, "btnDelete_Click")
                Assert.Equal(1, CType(pair.Item2.DataSource, DataTable).Rows.Count)
                Press(pair.Item2, 0)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExpenseInsertPickEditSearchDelete()
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')",
                      "INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'Y2', 'Bus', 'N')")
        ' A past date, three days back, is used. It must come back unchanged as Expns_Date.
        Dim day As Date = Date.Today.AddDays(-3)
        Using form As New frmExpense
            form.Show()
            Handle(form, "btnInsert_Click")
            Answer(Pick(day))
            Handle(form, "btnDate_Click")
            ' The car picker first presses row 1 of the full list, then filters to X1 and presses
            ' row 0. The plate that is finally selected must be the one from the filtered row. The
            ' check below asserts X1.
            Answer(Sub(f)
                       Dim picker As frmFindCarNumber = CType(f, frmFindCarNumber)
                       Press(picker.dgCar, 1)
                       picker.txtSearch.Text = "X1"
                       Press(picker.dgCar, 0)
                       picker.btnSelect.PerformClick()
                   End Sub)
            Handle(form, "btnCarNumber_Click")
            ' rbtnIns is stored as Expns_Type "Insurance" and rbtnLabour as Expns_Subtype
            ' "Labour", as the ItemArray check shows.
            form.rbtnIns.Checked = True
            form.rbtnLabour.Checked = True
            form.txtValue.Text = "45.5"
            form.txtSupplier.Text = "Garage"
            Answer(Ok)
            Handle(form, "btnSave_Click")
            Dim saved As DataRow = Rows("SELECT Expns_Id, Expns_Date, Car_Num_Plate, Expns_Type, Expns_Subtype, Expns_Cost, Supplier FROM DTL_EXPENSE")(0)
            Assert.StartsWith("EXP", CStr(saved(0)))
            ' The ID is skipped. The rest is compared in query order: date, plate, type, subtype,
            ' cost 45.5 and supplier.
            Assert.Equal({day, "X1", "Insurance", "Labour", 45.5, "Garage"}, saved.ItemArray.Skip(1))

            form.dgExpense.CurrentRowIndex = 0
            Handle(form, "dgExpense_Click")
            Assert.Equal("X1", form.txtNumPlate.Text)
            ' Reloading the row must check the radio buttons again from the stored type and
            ' subtype.
            Assert.True(form.rbtnIns.Checked AndAlso form.rbtnLabour.Checked)
            Handle(form, "btnEdit_Click")
            form.txtValue.Text = "50"
            Answer(Ok)
            Handle(form, "btnSave_Click")
            ' Expns_Cost comes back as the Double 50.0, not as the text "50".
            Assert.Equal(50.0, Scalar("SELECT Expns_Cost FROM DTL_EXPENSE"))

            ' No button handler is called, so setting the search text alone must refilter the
            ' grid. The count is read from the grid's DataTable.
            Dim found As Func(Of RadioButton, String, Integer) =
                Function(by, text)
                    by.Checked = True
                    form.txtSearch.Text = text
                    Return CType(form.dgExpense.DataSource, DataTable).Rows.Count
                End Function
            ' Cost matches whole values: "50" hits and "51" does not. The expense search matches
            ' part of the type regardless of case: "insur" finds Insurance. Plate search finds X1
            ' but not Z9.
            Assert.Equal({1, 0, 1, 0, 1, 0}, {found(form.rbtnCost, "50"), found(form.rbtnCost, "51"), found(form.rbtnExpense, "insur"),
                                             found(form.rbtnExpense, "Road"), found(form.rbtnCarNumber, "X1"), found(form.rbtnCarNumber, "Z9")})
            ' Clearing the search brings the row back, so the delete acts on it.
            form.txtSearch.Text = ""
            Answer(Yes)
            Handle(form, "btnDelete_Click")
            Assert.Equal("Y", Scalar("SELECT Del_Flag FROM DTL_EXPENSE"))
            Assert.Equal(0, CType(form.dgExpense.DataSource, DataTable).Rows.Count)

            ' Delete right after an insert removes the new expense.
            Handle(form, "btnInsert_Click")
            Answer(Pick(day))
            Handle(form, "btnDate_Click")
            ' The plate is typed in and no type is chosen. The delete that follows the save, with
            ' no grid click in between, must flag this Y2 row.
            form.txtNumPlate.Text = "Y2"
            form.txtValue.Text = "9"
            Answer(Ok)
            Handle(form, "btnSave_Click")
            Answer(Yes)
            Handle(form, "btnDelete_Click")
            Assert.Equal("Y", Scalar("SELECT Del_Flag FROM DTL_EXPENSE WHERE Car_Num_Plate = 'Y2'"))
        End Using
    End Sub

    <Fact>
    Public Sub MiscTransactionInsertEditDeleteFind()
        ' The TRANSACTIONS table starts empty. The first ID therefore comes from a max() over no
        ' rows.
        FreshDatabase()
        Dim day As Date = Date.Today.AddDays(-3)
        Using form As New frmMiscTrans
            form.Show()
            ' The Ok is for a message box the save must not show (max() of the empty table is DBNull).
            Shown.Clear()
            ' Each call inserts one transaction of 12.5 on the given day. Stopping the Timer
            ' returned by Answer after the save keeps the unused Ok from answering a dialog in a
            ' later step.
            Dim add As Action(Of Date, String) =
                Sub(d, text)
                    Handle(form, "btnInsert_Click")
                    Dim unshown As Timer = Answer(Pick(d), Ok)
                    Handle(form, "btnDate_Click")
                    form.txtAmount.Text = "12.5"
                    form.txtDesc.Text = text
                    Handle(form, "btnSave_Click")
                    unshown.Stop()
                End Sub
            add(day, "Fuel")
            Assert.Empty(Shown)
            add(day.AddDays(1), "Wash")
            ' The list shows the transaction IDs as item text, with 2 before 1.
            Assert.Equal({"2", "1"}, form.lvTrans.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            ' Trans_ID 1 holds the first day picked, with no time part.
            Assert.Equal(day, Scalar("SELECT Dt_trans FROM TRANSACTIONS WHERE Trans_ID = 1"))

            ' Item 1 is transaction 1. Saving with it selected, and without Edit, must update that
            ' transaction's amount to 20.
            form.lvTrans.SelectedItems.Clear()
            form.lvTrans.Items(1).Selected = True
            form.txtAmount.Text = "20"
            Handle(form, "btnSave_Click")
            Assert.Equal(20.0, Scalar("SELECT Amount FROM TRANSACTIONS WHERE Trans_ID = 1"))
            Answer(Yes)
            ' This delete removes the row outright, leaving only ID 2.
            Handle(form, "btnDelete_Click")
            Assert.Equal(2L, Scalar("SELECT Trans_ID FROM TRANSACTIONS"))

            ' The new ID is 3, one above the highest stored. ID 1, now free, is not reused.
            add(day, "Oil")
            Assert.Equal(3L, Scalar("SELECT max(Trans_ID) FROM TRANSACTIONS"))
            form.lvTrans.SelectedItems.Clear()
            Answer(Pick(day.AddDays(1)))
            ' The date search must select the item dated day plus 1. Its fourth column holds the
            ' description "Wash".
            Handle(form, "btnSearchDate_Click")
            Assert.Equal("Wash", form.lvTrans.SelectedItems(0).SubItems(3).Text)
        End Using
    End Sub

    <Fact>
    Public Sub BookingsListDatesSearchesAndAgreement()
        ' A1001 has a partner and B1002 does not. The partner search below can therefore only
        ' return A1001.
        FreshDatabase("INSERT INTO CUSTOMER (Cust_ID, Cust_Name) VALUES ('CID0001', 'Bo'), ('CID0002', 'Cy')",
                      "INSERT INTO MST_CAR (Car_Num_Plate, Car_Type) VALUES ('X1', 'Van'), ('Y2', 'Bus')",
                      "INSERT INTO MST_PARTNER (prtnr_ID, prtnr_Name) VALUES ('PRT001', 'Ann')",
                      "INSERT INTO CONTRACT (Cont_ID, Cust_ID, Car_Num_Plate, prtnr_ID, Cont_Start, Cont_End, Del_Flag) VALUES ('A1001', 'CID0001', 'X1', 'PRT001', CDate('3/1/2026'), CDate('3/4/2026'), 'N')",
                      "INSERT INTO CONTRACT (Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('B1002', 'CID0002', 'Y2', CDate('6/1/2026'), CDate('6/4/2026'), 'N')")
        Using list As New frmBookingsList
            list.Show()
            Dim grid As DataGrid = Field(list, "dglist")
            ' The IDs are sorted before joining, so the checks do not depend on the grid's row
            ' order.
            Dim ids As Func(Of String) = Function() String.Join(" ", CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0)).OrderBy(Function(id) id))
            Assert.Equal("A1001 B1002", ids())
            ' The From date of 5/1/2026 drops A1001, which ends before it. The To date of
            ' 5/31/2026 then drops B1002, which starts after it, leaving an empty grid.
            Answer(Pick(#5/1/2026#))
            Handle(list, "btnFrom_Click")
            Assert.Equal("B1002", ids())
            Answer(Pick(#5/31/2026#))
            Handle(list, "btnTo_Click")
            Assert.Equal("", ids())
            Handle(list, "btnShowAll_Click")
            Assert.Equal("A1001 B1002", ids())
            Dim search As Func(Of RadioButton, String, String) =
                Function(by, text)
                    by.Checked = True
                    list.txtSearch.Text = text
                    Handle(list, "btnSearch_Click")
                    Return ids()
                End Function
            ' Class "B" and number "1001" match the letter and digit parts of Cont_ID. Car type,
            ' customer and partner searches ignore case: "bus", "cy" and "ann".
            Assert.Equal({"B1002", "A1001", "B1002", "A1001", "B1002", "A1001"},
                         {search(list.rbtnClass, "B"), search(list.rbtnCont, "1001"), search(list.rbtnCarType, "bus"),
                          search(list.rbtnCarNumber, "X1"), search(list.rbtnCustName, "cy"), search(list.rbtnPartner, "ann")})

            Handle(list, "btnShowAll_Click")
            ' Row 1 is chosen before the search shrinks the table to one row. The Press on row 0
            ' afterwards must still work.
            Press(grid, 1)
            Assert.Equal("A1001", search(list.rbtnCont, "1001"))
            Press(grid, 0)
            Handle(list, "btnShowAll_Click")
            ' The row index of B1002 is looked up in the DataTable, so the double-click targets
            ' that contract whatever order the rows are in.
            grid.CurrentRowIndex = CType(grid.DataSource, DataTable).Rows.IndexOf(CType(grid.DataSource, DataTable).Select("Cont_ID = 'B1002'")(0))
            Handle(list, "dglist_DoubleClick")
            Using viewer As frmReportViewer = Application.OpenForms.OfType(Of frmReportViewer).Single()
                Dim report As CRSample = viewer.crv.ReportSource
                ' The agreement opened from the list must select only the double-clicked contract.
                Assert.Contains("'B1002'", report.RecordSelectionFormula)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NewIdsFollowTheHighestStored()
        ' The highest stored IDs are CID0009, PBN0009 and EXP0000041. PBN0009 is flagged deleted,
        ' so flagged rows must still count toward the next ID.
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')",
                      "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name) VALUES ('CRM001', 'CID0009', 'Al')",
                      "INSERT INTO PRE_BOOKING (Business_ID, PreBook_ID, Cust_ID, Del_Flag) VALUES ('CRM001', 'PBN0009', 'CID0009', 'Y')",
                      "INSERT INTO DTL_EXPENSE (Business_ID, Expns_Id, Car_Num_Plate, Expns_Cost) VALUES ('CRM001', 'EXP0000041', 'X1', 1)")
        Using form As New PreBooking
            form.Show()
            Handle(form, "btnInsert_Click")
            ' The dates are written straight into the boxes, with no calendar dialog.
            form.txtStart.Text = Date.Today.ToShortDateString()
            form.txtEnd.Text = Date.Today.AddDays(1).ToShortDateString()
            form.cboxCarType.SelectedIndex = 0
            form.txtCustomer.Text = "Bo"
            Answer(Ok)
            Handle(form, "btnSave_Click")
        End Using
        ' Both the customer and the pre-booking take the next number, keeping four digits: 0009
        ' becomes 0010.
        Assert.Equal("CID0010", Scalar("SELECT Cust_ID FROM PRE_BOOKING WHERE PreBook_ID = 'PBN0010'"))
        Using form As New frmExpense
            form.Show()
            Handle(form, "btnInsert_Click")
            form.txtDate.Text = Date.Today.ToShortDateString()
            form.txtNumPlate.Text = "X1"
            form.txtValue.Text = "2"
            Answer(Ok)
            Handle(form, "btnSave_Click")
        End Using
        ' The expense ID keeps seven digits: 0000041 becomes 0000042.
        Assert.Equal(2.0, Scalar("SELECT Expns_Cost FROM DTL_EXPENSE WHERE Expns_Id = 'EXP0000042'"))
    End Sub

    <Fact>
    Public Sub ExpenseAndTransactionRefuseBadInputWithItsOwnMessage()
        FreshDatabase()
        Shown.Clear()
        Using form As New frmExpense
            form.Show()
            Handle(form, "btnInsert_Click")
            ' There is one Ok per refusal: no date, no car number, then the cost "4a". The plate
            ' X1 is typed in even though no car is seeded.
            Answer(Ok, Ok, Ok)
            Handle(form, "btnSave_Click")
            form.txtDate.Text = Date.Today.ToShortDateString()
            Handle(form, "btnSave_Click")
            form.txtNumPlate.Text = "X1"
            form.txtValue.Text = "4a"
            Handle(form, "btnSave_Click")
        End Using
        Using form As New frmMiscTrans
            form.Show()
            ' The two refusals are the missing date and then the amount "x". Note the lowercase
            ' txtdate on this form.
            Answer(Ok, Ok)
            Handle(form, "btnSave_Click")
            form.txtdate.Text = Date.Today.ToShortDateString()
            form.txtAmount.Text = "x"
            form.txtDesc.Text = "Fuel"
            Handle(form, "btnSave_Click")
        End Using
        Assert.Equal({"Select Expense Date", "Select Car Number", "Enter a Valid Expense Cost", "Select Date", "Enter Valid Amount"}, Shown)
        ' The refused saves must leave both tables empty.
        Assert.Equal(0L, Scalar("SELECT (SELECT count(*) FROM DTL_EXPENSE) + (SELECT count(*) FROM TRANSACTIONS)"))
    End Sub
End Class
