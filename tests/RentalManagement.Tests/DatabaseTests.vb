' The OleDb stand-in through connect, as the forms use it.
Public Class DatabaseTests
    <Fact>
    Public Sub SaveFindAndScalar()
        FreshDatabase()
        Dim con As New connect
        con.nonQuery = "INSERT INTO MST_PARTNER (Business_ID, prtnr_ID, prtnr_Name, prtnr_Commisn) VALUES ('CRM001', 'PRT001', 'Ann', 5)"
        ' Writes go through nonQuery and CRM_Save; reads through Query and CRM_Find or CRM_Scalar.
        con.CRM_Save()
        con.Query = "SELECT prtnr_Name, Del_Flag FROM MST_PARTNER"
        Dim found As DataTable = con.CRM_Find().Tables(0)
        Assert.Equal("Ann", found.Rows(0)("prtnr_Name"))
        ' Del_Flag is not in the INSERT, so its 'N' must come from a default in DB_CRM.sql.
        Assert.Equal("N", found.Rows(0)("Del_Flag"))
        con.Query = "SELECT count(*) FROM MST_PARTNER"
        ' CRM_Scalar gives the count as the text "1", not as a number.
        Assert.Equal("1", con.CRM_Scalar())
    End Sub

    <Fact>
    Public Sub PlannerYearQueryKeepsContractsInRange()
        FreshDatabase("INSERT INTO CONTRACT (Cont_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('A1', 'X1', CDate('3/1/2026'), CDate('3/4/2026'), 'N')",
                      "INSERT INTO CONTRACT (Cont_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('A2', 'X1', CDate('3/1/2025'), CDate('3/4/2025'), 'N')")
        ' Both start and end must fall inside the year bounds, so A2, a year earlier, is left out.
        Dim found As DataRowCollection = Rows("SELECT Cont_ID FROM CONTRACT WHERE Cont_Start >= CDate('" & New Date(2026, 1, 1).ToShortDateString() &
                                             "') AND Cont_End <= CDate('" & New Date(2026, 12, 31).ToShortDateString() & "')")
        Assert.Equal(1, found.Count)
        Assert.Equal("A1", found(0)(0))
    End Sub

    <Fact>
    Public Sub PlainTextDateIsStoredAsDate()
        FreshDatabase()
        Dim con As New connect
        ' Though it is sent as quoted text rather than through CDate, the date must still read
        ' back as a Date.
        con.nonQuery = "INSERT INTO PAYMENT_DETAILS (Payment_ID, Pay_Id, Pay_Date, Amount) VALUES ('PAY00001', 'A1', '" & New Date(2026, 5, 7).ToShortDateString() & "', '20')"
        con.CRM_Save()
        Assert.Equal(New Date(2026, 5, 7), Scalar("SELECT Pay_Date FROM PAYMENT_DETAILS"))
    End Sub

    <Fact>
    Public Sub TextComparesIgnoringCase()
        FreshDatabase()
        ' CLASS is filled by DB_CRM.sql alone; the lowercase 'a' still matches, and the stored 'A'
        ' comes back.
        Assert.Equal("A", Scalar("SELECT Class FROM CLASS WHERE Class = 'a'"))
    End Sub

    <Fact>
    Public Sub BookingsListRightJoinAndBracketAliases()
        FreshDatabase("INSERT INTO CUSTOMER (Cust_ID, Cust_Name) VALUES ('CID0001', 'Bo')",
                      "INSERT INTO MST_CAR (Car_Num_Plate, Car_Type) VALUES ('X1', 'Van')",
                      "INSERT INTO CONTRACT (Cont_ID, Cust_ID, Car_Num_Plate, Cont_Start, Cont_End, Del_Flag) VALUES ('A1001', 'CID0001', 'X1', CDate('3/1/2026'), CDate('3/4/2026'), 'N')")
        Using list As New frmBookingsList
            list.Show()
            ' dglist is private, so it is read by reflection after Show has loaded its DataSource.
            Dim table As DataTable = CType(Field(list, "dglist"), DataGrid).DataSource
            Assert.Equal("Bo", table.Rows(0)("Cust_Name"))
            ' No partner exists, yet the contract still appears, with a null partner name.
            Assert.True(IsDBNull(table.Rows(0)("prtnr_Name")))
        End Using
        ' Brackets let the aliases hold spaces; rows are read back by those alias names.
        Dim aliased As DataRowCollection = Rows("SELECT cont.Car_Num_Plate AS [CAR NUMBER], Car_Type AS [CAR BRAND] FROM CONTRACT cont, MST_CAR car WHERE car.Car_Num_Plate = cont.Car_Num_Plate")
        Assert.Equal("Van", aliased(0)("CAR BRAND"))
    End Sub
End Class
