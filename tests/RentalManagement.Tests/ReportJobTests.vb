' Report jobs: each report form's Preview hands its dates, business header and rows to the report
' document shown in frmReportViewer, and Print sends it to the printer picked in the PrintDialog;
' the main window's toolbar Print and the rental agreement from the planner, the booking dialog
' and the bookings list.
Public Class ReportJobTests
    ''' <summary>
    ''' Today in short date form is used both inside the SQL CDate strings and in the expected
    ''' report values.
    ''' </summary>
    Private Shared ReadOnly Day As String = Date.Today.ToShortDateString()

    ' The contract A1001 of Bo on car X1 runs today, with a card payment and its commission.
    Private Shared Sub ContractToday(ByVal ParamArray more() As String)
        ' The extra statements run after the base rows. The Email and the two phone numbers feed
        ' the business header checks.
        FreshDatabase((New String() {
            "UPDATE MST_BUSINESS SET Email = 'a@b.c', Tel_No2 = '555', Tel_No3 = '777'",
            "INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')",
            "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name) VALUES ('CRM001', 'CID0001', 'Bo')",
            "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Total_Charge, Del_Flag) VALUES ('CRM001', 'A1001', 'CID0001', 'X1', CDate('" & Day & "'), CDate('" & Day & "'), 300, 'N')",
            "INSERT INTO DTL_EXPENSE (Business_ID, Expns_Id, Expns_Date, Expns_Type, Car_Num_Plate, Expns_Cost, Cont_ID, Payment_ID) VALUES ('CRM001', 'EXP0000001', CDate('" & Day & "'), 'Credit Card Commission', 'X1', 6, 'A1001', 'PAY00001')",
            "INSERT INTO PAYMENT_DETAILS (Payment_ID, Pay_Id, Pay_Date, Car_Num_Plate, Dep_Type, Payment) VALUES ('PAY00001', 'A1001', CDate('" & Day & "'), 'X1', 'VISA', 200)"}).Concat(more).ToArray())
    End Sub

    Private Shared Function Preview(ByVal form As Form) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Return Viewed(Sub() Handle(form, "btnPreview_Click"))
    End Function

    ' Runs what opens frmReportViewer and returns the report it shows, closing the viewer.
    Private Shared Function Viewed(ByVal action As Action) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' Single fails unless the action left exactly one frmReportViewer open. A viewer left over
        ' from an earlier step would break it.
        action()
        Using viewer As frmReportViewer = Application.OpenForms.OfType(Of frmReportViewer)().Single()
            Return CType(viewer.crv.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        End Using
    End Function

    ' Print with OK in the PrintDialog sends one copy to the printer chosen there.
    Private Shared Sub AssertPrints(ByVal form As Form)
        ' The Ok answers the PrintDialog. The printer name must equal the one a new
        ' PrinterSettings reports, which is the one the dialog left chosen.
        Answer(Ok)
        Handle(form, "btnPrint_Click")
        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Field(form, "rpt")
        Assert.Equal(1, rpt.PrintedCopies)
        Assert.Equal(New Drawing.Printing.PrinterSettings().PrinterName, rpt.PrintOptions.PrinterName)
    End Sub

    ''' <summary>
    ''' Each report form is paired with a fragment its selection formula must contain for the date
    ''' 12/3/2026. The empty fragment for rptIncomePerClass passes for any formula.
    ''' </summary>
    <Theory>
    <InlineData(GetType(rptRentedToday), "{CONTRACT.Cont_Start} >= CDate('12/3/2026')")>
    <InlineData(GetType(rptRentedOut), "{CONTRACT.Cont_End} >= CDate('12/3/2026')")>
    <InlineData(GetType(rptReturnToday), "{CONTRACT.Cont_end} = CDate('12/3/2026')")>
    <InlineData(GetType(rptIncomeCar), "{CONTRACT.Cont_end} >= CDate('12/3/2026')")>
    <InlineData(GetType(rptIncomePerClass), "")>
    <InlineData(GetType(rptExisting), "{PRE_BOOKING.PreBook_Start} > CDate('12/3/2026')")>
    <InlineData(GetType(rptExpenses), "{DTL_EXPENSE.Expns_Date} >= CDate('12/3/2026')")>
    <InlineData(GetType(rptIncome), "{CONTRACT.Cont_Start} >= CDate('12/3/2026')")>
    <InlineData(GetType(rptCardPayments), "{PAYMENT_DETAILS.Pay_Date} >= CDate('12/3/2026')")>
    <InlineData(GetType(rptpartner), "{CONTRACT.Cont_Start} >= CDate('12/3/2026')")>
    Public Sub PreviewShowsTheDatesAndBusinessHeaderAndPrintSendsIt(ByVal formType As Type, ByVal formula As String)
        ContractToday()
        Using f As Form = CType(Activator.CreateInstance(formType), Form)
            f.Show()
            ' The search covers nested controls and three possible names for the start-date box. A
            ' form with none of them keeps its own dates.
            For Each box As Control In f.Controls.Find("txtDate", True).Concat(f.Controls.Find("txtStDate", True)).Concat(f.Controls.Find("txtDatefrom", True))
                box.Text = "12/3/2026"
            Next
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Preview(f)
            ' For rptExisting the heading must show 12/04/2026, the next day with a two-digit day.
            Assert.Contains(If(formType Is GetType(rptExisting), "12/04/2026", "12/3/2026"), CStr(rpt.ParameterValues("heading")))
            ' Phone joins Tel_No2 and Tel_No3 with a comma: "555,777".
            Assert.Equal({"Car Rental", "a@b.c", "555,777"}, {rpt.ParameterValues("business"), rpt.ParameterValues("Email"), rpt.ParameterValues("Phone")})
            ' Appending "" turns a Nothing formula into an empty string before the Contains check.
            Assert.Contains(formula, rpt.RecordSelectionFormula & "")
            Assert.NotNull(rpt.DataSource)
            AssertPrints(f)
        End Using
    End Sub

    <Fact>
    Public Sub IncomePerClassRebuildsIncomePerClassFromTheContractsInTheRange()
        ' The extra contract from 2000 lies outside the range of today to today. Only A1001, with
        ' its 300, may reach the table.
        ContractToday("INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Total_Charge, Del_Flag) VALUES ('CRM001', 'B1002', 'CID0001', 'X1', CDate('1/5/2000'), CDate('1/6/2000'), 90, 'N')")
        Using f As New rptIncomePerClass
            f.Show()
            Dim pick As Action(Of Form) = Sub(c)
                                              CType(c, myCalendar).Label1.Text = Day
                                              c.DialogResult = DialogResult.Yes
                                          End Sub
            Answer(pick)
            Handle(f, "btnstDate_Click")
            Answer(pick)
            Handle(f, "btnEnDate_Click")
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Preview(f)
            ' The table is rebuilt with one row: class A with income 300.
            Assert.Equal("A", Scalar("SELECT Class FROM IncomeperClass WHERE Income = 300"))
            Assert.Equal(1L, Scalar("SELECT count(*) FROM IncomeperClass"))
            Assert.Equal("A", rpt.DataSource.Tables(0).Rows.Cast(Of DataRow)().Single()(0))
            ' The report table must point at the DB_CRM.mdb file.
            Assert.EndsWith("DB_CRM.mdb", rpt.Database.Tables("IncomePerClass").Location)
        End Using
    End Sub

    <Fact>
    Public Sub AnnualIncomeExpenseRebuildsTheTableForTheYearAndPrints()
        ContractToday("INSERT INTO DTL_EXPENSE (Business_ID, Expns_Id, Expns_Date, Expns_Type, Car_Num_Plate, Expns_Cost) VALUES ('CRM001', 'EXP0000002', CDate('" & Day & "'), 'Fuel', 'X1', 40)")
        Using f As New rptIncome_Expense
            f.Show()
            ' The car type and plate are chosen by text, not by position.
            f.cboxCar.SelectedIndex = f.cboxCar.Items.IndexOf("Van")
            f.cboxNumPlate.SelectedIndex = f.cboxNumPlate.Items.IndexOf("X1")
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Preview(f)
            Assert.Equal("Year: " & Date.Today.Year, rpt.ParameterValues("year"))
            ' The formula is compared exactly, including the double space after AND.
            Assert.Equal("{Annual_Income_Expanse.Car_Type} = 'Van' AND  {Annual_Income_Expanse.Car_Num_Plate} = 'X1'", rpt.RecordSelectionFormula)
            Dim saved As String() = Rows("SELECT * FROM Annual_Income_Expanse ORDER BY Expns_Type").Cast(Of DataRow)().Select(Function(r) String.Join(";", r.ItemArray)).ToArray()
            ' Each row gives car type, plate, expense type, cost and a last value. That value is
            ' 300 on the commission row and 0 on the Fuel row.
            Assert.Equal({"Van;X1;Credit Card Commission;6;300", "Van;X1;Fuel;40;0"}, saved)
            AssertPrints(f)
        End Using
    End Sub

    <Fact>
    Public Sub CardPaymentsAndReturningTodayHandTheirQueryRowsToTheReport()
        ContractToday()
        Using f As New rptCardPayments
            f.Show()
            f.txtStDate.Text = Day : f.txtEnDate.Text = Day
            Dim row As DataRow = Preview(f).DataSource.Tables(0).Rows(0)
            Assert.Equal({"VISA", "X1"}, {row("Dep_Type"), row("Car_Num_Plate")})
        End Using
        Using f As New rptReturnToday
            f.Show()
            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Preview(f)
            Assert.Equal("X1", rpt.DataSource.Tables(0).Rows(0)("Car_Num_Plate"))
            ' The returning-today formula adds the Del_Flag 'N' condition to the end-date match.
            Assert.Equal("{CONTRACT.Cont_end} = CDate('" & Day & "') AND {CONTRACT.Del_Flag} = 'N'", rpt.RecordSelectionFormula)
        End Using
    End Sub

    <Fact>
    Public Sub ToolbarPrintOnEachGridTabOpensThePrintDialogWithThatTabsRows()
        ContractToday()
        Using main As New Form1
            main.Show()
            ' Tabs 1 to 4 are each printed with toolbar button 11. The dialog is captured to prove
            ' it opened, and is answered with OK.
            For tab As Integer = 1 To 4
                main.reportsTab.SelectedIndex = tab
                Dim shown As Form = Nothing
                Answer(Sub(d)
                           shown = d
                           d.DialogResult = DialogResult.OK
                       End Sub)
                Handle(main, "ToolBar1_ButtonClick", New ToolBarButtonClickEventArgs(main.ToolBar1.Buttons(11)))
                Assert.NotNull(shown)
                ' Tabs 1 to 3 each hold the one seeded row. Tab 4 has no rows, since no
                ' pre-booking is seeded.
                Assert.Equal(If(tab = 4, 0, 1), CType(Field(main, "ds"), DataSet).Tables(0).Rows.Count)
            Next
            ' The last report printed in the loop comes from tab 4 and must be a CRPreBooking.
            Assert.IsType(Of CRPreBooking)(CrystalDecisions.CrystalReports.Engine.ReportDocument.LastPrinted)
        End Using
    End Sub

    ' The agreement's report: labels from SetAgreementDefaults, class and number of the contract, the contract rows
    ' and a selection of that contract.
    Private Shared Sub AssertAgreement(ByVal rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        ' A1001 is split into class "A" and number "1001".
        Assert.Equal({"RENTAL AGREEMENT", "A", "1001"}, {rpt.ParameterValues("heading"), CStr(rpt.ParameterValues("class1")), rpt.ParameterValues("number1")})
        Assert.Equal("{CONTRACT.Cont_Id} = 'A1001'", rpt.RecordSelectionFormula)
        Dim row As DataRow = rpt.DataSource.Tables(0).Rows(0)
        Assert.Equal({"Bo", "X1", "Van"}, {row("Cust_Name"), row("Car_Num_Plate"), row("Car_Type")})
        Assert.EndsWith("mdb", rpt.Database.Tables("CONTRACT").Location)
    End Sub

    <Fact>
    Public Sub AgreementFromThePlannerTheBookingDialogAndTheBookingsList()
        ContractToday()
        Using main As New Form1
            main.Show()
            ' The planner label is found by its name among nested controls. There must be exactly
            ' one.
            Dim booking As Control = main.Controls.Find("0-A1001-B", True).Single()
            AssertAgreement(Viewed(Sub() Raise(booking, "DoubleClick", EventArgs.Empty)))
            ' Select the booking, then toolbar Edit opens the booking dialog; its Report button.
            Raise(booking, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Dim fromDialog As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
            ' Inside the booking dialog, its Report button opens the agreement. The dialog then
            ' closes with Cancel.
            Answer(Sub(d)
                       fromDialog = Viewed(Sub() Handle(d, "btnReport_Click"))
                       d.DialogResult = DialogResult.Cancel
                   End Sub)
            Handle(main, "ToolBar1_ButtonClick", New ToolBarButtonClickEventArgs(main.ToolBar1.Buttons(1)))
            AssertAgreement(fromDialog)
        End Using
        Using list As New frmBookingsList
            list.Show()
            Dim grid As DataGrid = Field(list, "dglist")
            ' Row 0 is A1001, the only contract seeded.
            grid.CurrentRowIndex = 0
            AssertAgreement(Viewed(Sub() Raise(grid, "DoubleClick", EventArgs.Empty)))
        End Using
    End Sub
End Class
