' Jobs of the Edit menu (pre-bookings, expenses, miscellaneous transactions) and the bookings list,
' driven through their forms' handlers on a fresh database.
Public Class RecordJobTests
    Private Shared Function Pick(ByVal day As Date) As Action(Of Form)
        Return Sub(f)
                   CType(f, myCalendar).Label1.Text = day.ToShortDateString()
                   f.DialogResult = DialogResult.Yes
               End Sub
    End Function

    <Fact>
    Public Sub PreBookingInsertEditDelete()
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')")
        Dim start As Date = Date.Today.AddDays(2)
        Using form As New PreBooking
            form.Show()
            Handle(form, "btnInsert_Click")
            Answer(Pick(start))
            Handle(form, "btnStdate_Click")
            Answer(Pick(start.AddDays(3)))
            Handle(form, "btnEnDate_Click")
            form.cboxCarType.SelectedIndex = 0
            form.txtCustomer.Text = "Ann"
            form.txtPhone.Text = "555"
            Answer(Ok)
            Handle(form, "btnSave_Click")
            Dim saved As DataRow = Rows("SELECT b.PreBook_ID, b.PreBook_End, c.Cust_ID, c.Cust_Name FROM PRE_BOOKING b, CUSTOMER c WHERE c.Cust_ID = b.Cust_ID")(0)
            Assert.Equal("PBN0001", saved(0))
            Assert.Equal("CID0001", saved(2))

            form.dgPreBooking.CurrentRowIndex = 0
            Handle(form, "dgPreBooking_Click")
            Assert.Equal("Ann", form.txtCustomer.Text)
            Assert.Equal("4", form.txtDays.Text)
            Handle(form, "btnEdit_Click")
            form.txtCustomer.Text = "Bo"
            Answer(Pick(start.AddDays(5)))
            Handle(form, "btnEnDate_Click")
            Answer(Ok)
            Handle(form, "btnSave_Click")
            saved = Rows("SELECT b.PreBook_ID, b.PreBook_End, c.Cust_ID, c.Cust_Name FROM PRE_BOOKING b, CUSTOMER c WHERE c.Cust_ID = b.Cust_ID")(0)
            Assert.Equal("Bo", saved(3))
            Assert.Equal(start.AddDays(5), saved(1))

            Answer(Yes)
            Handle(form, "btnDelete_Click")
            Assert.Equal("Y", Scalar("SELECT Del_Flag FROM PRE_BOOKING"))
            Assert.Equal(0, CType(form.dgPreBooking.DataSource, DataTable).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PreBookingRefusesBadInputWithItsOwnMessage()
        FreshDatabase("INSERT INTO MST_CAR (Business_ID, Car_Num_Plate, Car_Type, Del_Flag) VALUES ('CRM001', 'X1', 'Van', 'N')")
        Shown.Clear()
        Using form As New PreBooking
            form.Show()
            Handle(form, "btnInsert_Click")
            Answer(Pick(Date.Today.AddDays(-1)), Ok, Pick(Date.Today.AddDays(4)), Pick(Date.Today.AddDays(3)), Ok, Ok)
            Handle(form, "btnStdate_Click")
            Handle(form, "btnStdate_Click")
            Handle(form, "btnEnDate_Click")
            Handle(form, "btnSave_Click")
            form.txtEnd.Text = Date.Today.AddDays(5).ToShortDateString()
            form.cboxCarType.SelectedIndex = 0
            Answer(Ok)
            Handle(form, "btnSave_Click")
        End Using
        Assert.Equal({"Booking is not Possible at this Date! Select Again.", "End Date Must be Greater than or Equal to Start Date...",
                      "Select end date", "Enter Customer Name"}, Shown)
        Assert.Equal(0L, Scalar("SELECT count(*) FROM PRE_BOOKING"))
    End Sub
End Class
