' The program's start: Form1 as Main creates it, on a database with one car and one contract.
Public Class StartTests
    <Fact>
    Public Sub MainWindowShowsThePlannerWithTheContractLabel()
        ' This is the second day of the current month. On the 17th, for example, it is 17 − 17 + 2
        ' = the 2nd. The contract runs from that day to the 4th.
        Dim start As Date = Date.Today.AddDays(-Date.Today.Day + 2)
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')",
                      "INSERT INTO CUSTOMER (Business_ID, Cust_ID, Cust_Name) VALUES ('CRM001', 'CID0001', 'Bo')",
                      "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', 'A1001', 'CID0001', 'X1', CDate('" &
                      start.ToShortDateString() & "'), CDate('" & start.AddDays(2).ToShortDateString() & "'), 'N')",
                      "INSERT INTO CONTRACT (Business_ID, Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('CRM001', 'A1002', 'CID0001', 'X1', CDate('" &
                      New Date(Date.Today.Year, 1, 20).ToShortDateString() & "'), CDate('" & New Date(Date.Today.Year, 3, 10).ToShortDateString() & "'), 'N')")
        Using main As New Form1
            main.Show()
            Dim planner As TabControl = main.monthTab
            ' The planner has one tab per month.
            Assert.Equal(12, planner.TabPages.Count)
            Dim label As Control = main.Controls.Find("0-A1001-B", True).Single()
            Assert.Equal("Bo", label.Text)
            ' A booking from January to March shows in February too.
            Assert.Equal("Bo", CType(main.requestMonthTab(New Date(Date.Today.Year, 2, 1)), Panel).Controls.Cast(Of Control)().Single(Function(c) c.Name.Contains("-A1002-")).Text)
        End Using
    End Sub
End Class
