' Manages the booking planner: it recolours booking labels, turns a moved or resized booking label
' into new contract dates and a new car, deletes or purges records, and sets the context-menu
' state. Booking labels end in "B" and hold the contract ID as the second "-"-separated part of
' their name. Car-row buttons hold a row index after "@" in their name and "type#plate" in their
' text, so each handler gets its database keys by splitting these strings. Reads go through
' Query/CRM_Find and writes through nonQuery/CRM_Save on a connect object. Each change ends with
' SelectContract, clearBookings and drawBookings, which rebuild the labels from the database.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every apostrophe so the value stays inside the single-quoted SQL literals that the
    ''' queries below build by concatenation.
    ''' </summary>
    Private Function QuoteSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Recolours every booking label in the month shown by monthTab. It sends one Close_Flag query
    ''' per label. Closed contracts ("Y") turn light gray and any other flag turns navy. The label
    ''' passed in is drawn thistle so it stands out as the selection.
    ''' </summary>
    Public Function SelectBooking(ByVal lb As Label)
        Dim pnl As New Panel
        Dim pnlColor, fontColor As Color
        Dim c As Control
        Dim sDt As Date
        sDt = myDate._date(monthTab.SelectedIndex + 1, 1, year)
        pnl = requestMonthTab(sDt)
        For Each c In pnl.Controls
            If TypeOf (c) Is Label Then
                If c.Name.EndsWith("B") Then
                    Dim ls() As String
                    ' Part 1 of a name such as "x-123-B" is the contract ID.
                    ls = Split(c.Name, "-")
                    Dim s As String
                    s = ls.GetValue(1)
                    objCon = New connect
                    objCon.Query = "Select Close_Flag from Contract where Cont_Id = '" & QuoteSql(s) & "'"
                    Dim ds As New DataSet
                    ds = objCon.CRM_Find
                    ' A label whose contract row is gone keeps its current colours.
                    If ds.Tables(0).Rows.Count > 0 Then
                        If ds.Tables(0).Rows(0)(0) = "Y" Then
                            pnlColor = Color.LightGray
                            fontColor = Color.White
                        Else
                            pnlColor = Color.Navy
                            fontColor = Color.White
                        End If
                        If c.Name <> lb.Name Then
                            c.BackColor = pnlColor
                            c.ForeColor = fontColor
                        Else
                            c.BackColor = Color.Thistle
                            c.ForeColor = Color.White
                        End If
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Turns the pixel position and width of a booking label into a date range and a car row. It
    ''' rejects the change if that range overlaps another contract on the same plate. If not, it
    ''' writes the new car and dates to the contract, the car flags, the expenses and the payments.
    ''' </summary>
    Public Function UpdateBookings(ByVal lblBooking As Label)
        Dim stat(), stat1() As String
        Dim pnlBookings As Panel
        Dim book2 As String
        Dim booking_flag As Boolean = False
        Dim days As Short = Date.DaysInMonth(year, monthTab.SelectedIndex + 1)
        Dim stDate, enDate As Date
        Dim left_day, right_day, top_day, daySpan As Integer
        ' Columns are intSize pixels wide with a 1-pixel gap, starting after intLeftPad. With
        ' intSize 20 and intLeftPad 10, Left 53 gives (53-11)/21+1 = 3. The result is a Double
        ' that is rounded into the Integer.
        left_day = (lblBooking.Left - intLeftPad - 1) / (intSize + 1) + 1
        right_day = (lblBooking.Left + lblBooking.Width + 2) / (intSize + 1)
        ' The car row under the label's top edge. It is later matched against the "@" index of a
        ' car button.
        top_day = (lblBooking.Top - intLeftPad + 1) / (intSize + 1) + 1
        daySpan = (lblBooking.Width + 2) / (intSize + 1)
        Dim tempWidth, tempPix As Integer
        ' The label starts left of day 1, so the booking runs back into the previous month.
        ' tempWidth first holds the hidden pixels, and then the number of visible days.
        If lblBooking.Left < intLeftPad + 1 Then
            tempWidth = intLeftPad + 1 - lblBooking.Left
            tempPix = lblBooking.Width - tempWidth
            tempWidth = (tempPix + 2) / (intSize + 1)
            ' What is left of daySpan is the days before the 1st. For example, 5 days in total
            ' with 3 visible gives 2, so the booking runs from the 1st minus 2 days to the 3rd.
            daySpan = daySpan - tempWidth

            stDate = myDate._date(monthTab.SelectedIndex + 1, 1, year)
            enDate = stDate
            enDate = enDate.AddDays(tempWidth - 1)
            stDate = stDate.AddDays(0 - daySpan)
        ElseIf lblBooking.Left + lblBooking.Width + 1 > intSize * days + intLeftPad + days Then
            tempWidth = intSize * days + intLeftPad + days - lblBooking.Left
            tempPix = lblBooking.Width - tempWidth
            tempWidth = (tempPix + 2) / (intSize + 1)
            daySpan = daySpan - tempWidth

            enDate = myDate._date(monthTab.SelectedIndex + 1, Date.DaysInMonth(year, monthTab.SelectedIndex + 1), year)
            stDate = enDate
            ' The start is counted back from the month's last day by the visible days. The end is
            ' pushed forward by the overhang.
            stDate = stDate.AddDays(0 - daySpan + 1)
            enDate = enDate.AddDays(tempWidth)
        Else
            stDate = myDate._date(monthTab.SelectedIndex + 1, left_day, year)
            enDate = myDate._date(monthTab.SelectedIndex + 1, right_day, year)
        End If

        Dim cont As Control
        ' Takes the first panel on tab page 0 whose name starts with "p" and is longer than 7
        ' characters as the holder of the car-row buttons.
        For Each cont In monthTab.TabPages(0).Controls
            If TypeOf cont Is Panel And cont.Name.StartsWith("p") And cont.Name.Length > 7 Then
                pnlBookings = New Panel
                pnlBookings = cont
                Exit For
            End If

        Next

        Dim pnlBook As String
        pnlBook = pnlBookings.Name
        Dim c As Control
        Dim bookingPanel() As String
        For Each c In pnlBookings.Controls
            If TypeOf (c) Is Button Then
                bookingPanel = Split(c.Name, "@")

                ' The button whose "@" index equals the label's row gives the target car. Part 1
                ' of its "#"-split text is the number plate.
                If bookingPanel(1) = top_day.ToString Then
                    stat1 = Split(c.Text, "#")
                    Exit For
                End If
            End If
        Next

        Dim x As Integer
        Dim en_date, st_date As Date
        Dim b_stat1 As String
        ' Compares the new range with every other contract in dsCont on the same plate. It catches
        ' an overlap if that contract starts inside the range, contains the range, or ends inside
        ' it.
        For x = 0 To dsCont.Tables(0).Rows.Count - 1
            st_date = dsCont.Tables(0).Rows(x)("Cont_Start")
            en_date = dsCont.Tables(0).Rows(x)("Cont_End")
            b_stat1 = dsCont.Tables(0).Rows(x)("Car_Num_Plate")
            stat = Split(lblBooking.Name, "-")
            book2 = stat(1)
            book2 = dsCont.Tables(0).Rows(x)("Cont_ID")
            If stat(1) <> dsCont.Tables(0).Rows(x)("Cont_Id") Then
                If stDate <= st_date And enDate >= st_date And b_stat1 = stat1(1) Then
                    MessageBox.Show(messages(1))
                    ' On a clash the label goes back to the position and width saved in intBook_X,
                    ' intBook_Y and intBookWidth, and nothing is saved.
                    lblBooking.Top = intBook_Y
                    lblBooking.Left = intBook_X
                    lblBooking.Width = intBookWidth
                    booking_flag = True
                    Exit For
                ElseIf stDate >= st_date And enDate <= en_date And b_stat1 = stat1(1) Then
                    MessageBox.Show(messages(1))
                    lblBooking.Top = intBook_Y
                    lblBooking.Left = intBook_X
                    lblBooking.Width = intBookWidth
                    booking_flag = True
                    Exit For
                ElseIf stDate <= en_date And enDate >= en_date And b_stat1 = stat1(1) Then

                    MessageBox.Show(messages(1))
                    lblBooking.Top = intBook_Y
                    lblBooking.Left = intBook_X
                    lblBooking.Width = intBookWidth
                    booking_flag = True
                    Exit For
                End If
                booking_flag = False
            End If
        Next

        If booking_flag = False Then
            Dim foundCar, updateStat As Boolean
            updateStat = True
            objCon = New connect
            ' Reads the contract's current plate before it is overwritten, so the old car's
            ' booking flag can be handled.
            objCon.Query = " SELECT CAR_NUM_PLATE,Close_Flag from Contract Where Cont_ID = '" & QuoteSql(stat(1)) & "'"
            Dim ds As New DataSet
            ds = objCon.CRM_Find
            Dim car_num As String
            Dim flag As Char
            car_num = ds.Tables(0).Rows(0).Item("CAR_NUM_PLATE")
            If Not IsDBNull(ds.Tables(0).Rows(0)("Close_Flag")) Then
                flag = ds.Tables(0).Rows(0)("Close_Flag")
            End If
            If updateStat = True Then
                Dim exStart As Date
                objCon.Query = "Select cont_start from CONTRACT where cont_Id = '" & QuoteSql(stat(1)) & "'"
                ds = New DataSet
                ds = objCon.CRM_Find
                If ds.Tables(0).Rows.Count > 0 Then
                    exStart = ds.Tables(0).Rows(0)(0)
                End If

                ' Counts open contracts on the old plate before the contract is moved. A count of
                ' exactly 1 means this contract is the only one, so the old car is marked not
                ' booked.
                objCon.Query = "Select count(*) from CONTRACT where car_num_plate = '" & QuoteSql(car_num) & "' and close_flag = 'N' "
                ds = New DataSet
                ds = objCon.CRM_Find
                If ds.Tables(0).Rows(0)(0) = 1 Then
                    objCon.nonQuery = " Update MST_CAR Set Book_Flag = 'N' Where MST_CAR.Car_Num_Plate = '" & QuoteSql(car_num) & "'"
                    objCon.CRM_Save()
                End If

                ' The new car is marked booked. The contract then gets the new plate and the new
                ' start and end dates.
                objCon.nonQuery = " Update MST_CAR Set Book_Flag = 'Y' Where MST_CAR.Car_Num_Plate = '" & QuoteSql(stat1(1)) & "'"
                objCon.CRM_Save()
                objCon.nonQuery = "Update Contract set Car_Num_Plate ='" & QuoteSql(stat1(1)) & "',cont_start = CDate('" & stDate & _
                "'), cont_end = CDate('" & enDate & "') where Cont_Id = '" & QuoteSql(stat(1)) & "' "
                objCon.CRM_Save()
                ' Expense and payment rows carry their own copy of the plate. They are updated
                ' only when the car changed. Payments are matched with Pay_ID equal to the
                ' contract ID.
                If car_num <> stat1(1) Then
                    objCon.nonQuery = "Update DTL_EXPENSE set Car_Num_Plate ='" & QuoteSql(stat1(1)) & "' where Cont_Id = '" & QuoteSql(stat(1)) & "' "
                    objCon.CRM_Save()
                    objCon.nonQuery = "Update Payment_Details set car_num_plate = '" & QuoteSql(stat1(1)) & "' where pay_ID = '" & QuoteSql(stat(1)) & "'"
                    objCon.CRM_Save()

                End If
                ' The expense and payment dates follow the contract start, so they move only when
                ' the start date changed.
                If stDate <> exStart Then
                    objCon.nonQuery = "Update DTL_EXPENSE set Expns_Date = CDate('" & stDate & "') where Cont_Id = '" & QuoteSql(stat(1)) & "' "
                    objCon.CRM_Save()
                    objCon.nonQuery = "Update Payment_Details set Pay_date = CDate('" & stDate & "') where pay_ID = '" & QuoteSql(stat(1)) & "'"
                    objCon.CRM_Save()
                End If
            End If
            SelectContract()
            clearBookings()
            drawBookings()
        End If
    End Function

    ''' <summary>
    ''' Disposes every booking label (name ending in "B") in all twelve month panels. drawBookings
    ''' can then draw them again from the current contracts.
    ''' </summary>
    Public Function clearBookings()
        Dim sDt As Date
        Dim x As Integer = 1
        Dim pnl As Panel
        Dim c As Control

        While x < 13
            sDt = myDate._date(x, 1, year)
            pnl = New Panel
            pnl = requestMonthTab(sDt)
            ' The sweep runs from the last control down, because disposing a label removes it
            ' from pnl.Controls.
            For i As Integer = pnl.Controls.Count - 1 To 0 Step -1
                c = pnl.Controls(i)
                If TypeOf (c) Is Label Then
                    If c.Name.EndsWith("B") Then
                        c.Dispose()
                    End If
                End If
            Next
            x += 1
        End While
    End Function

    Private Sub btnTodayIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTodayIssue.Click
        Dim frmCalendar As New myCalendar
        Dim frmCalDia As DialogResult
        frmCalDia = frmCalendar.ShowDialog(Me)
        ' Only a Yes result copies the chosen date text into the issue-date box. The calendar form
        ' is disposed either way.
        If frmCalDia = DialogResult.Yes Then
            txtTodayIssuedt.Text = frmCalendar.Label1.Text
        End If
        frmCalendar.Dispose()
    End Sub

    Private Sub miExpense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExpense.Click
        Dim frmexp As New frmExpense
        frmexp.ShowDialog()
    End Sub

    Private Sub miPurge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPurge.Click

        Dim result As String

        ' The default button is Button2, the No choice, so pressing Enter does not confirm the
        ' purge.
        result = MessageBox.Show(messages(2), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading)

        ' 6 is the value of DialogResult.Yes. On Yes, every row is deleted from seven tables, one
        ' statement at a time, and the planner is emptied and reloaded.
        If result = &H6 Then
            objCon = New connect
            objCon.nonQuery = "Delete from MST_CAR"
            objCon.CRM_Save()
            objCon.nonQuery = "Delete from Contract"
            objCon.CRM_Save()
            objCon.nonQuery = "Delete from DTL_EXPENSE"
            objCon.CRM_Save()
            objCon.nonQuery = "Delete from PRE_BOOKING"
            objCon.CRM_Save()
            objCon.nonQuery = "Delete from PAYMENT_DETAILS"
            objCon.CRM_Save()
            objCon.nonQuery = "Delete from CUSTOMER"
            objCon.CRM_Save()
            objCon.nonQuery = "Delete from MST_PARTNER"
            objCon.CRM_Save()
            MessageBox.Show(messages(3))
            clearBookings()
            clearPlanner()
            SelectCar()
            SelectContract()
        End If
    End Sub

    ''' <summary>
    ''' Removes all controls from each month's booking panel and car panel, and shrinks both panels
    ''' to a height of 4 pixels.
    ''' </summary>
    Public Function clearPlanner()
        Dim sDt As Date
        Dim x As Integer = 0
        While x < 12
            sDt = myDate._date(x + 1, 1, year)
            Dim pnl As Panel
            pnl = requestMonthTab(sDt)
            pnl.Controls.Clear()
            pnl.Height = 4
            pnl = requestPnlCars(x + 1)
            pnl.Controls.Clear()
            pnl.Height = 4
            x += 1
        End While
    End Function

    ''' <summary>
    ''' Opens the issue dialog for the empty grid cell that was right-clicked. That cell was saved
    ''' in gridLabel by the Popup handler.
    ''' </summary>
    Private Sub popNewRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popNewRes.Click
        Dim stats() As String
        Dim frmIssVeh As New dialogIssueVehicle
        frmIssVeh.Owner = Me
        Dim stDate As Date
        Dim sda() As String
        sda = Split(gridLabel.Name, "-")
        ' The grid cell name splits on "-" into the row index, the day and the month. They are
        ' passed to myDate._date in the same month, day, year order as elsewhere in this class.
        stDate = myDate._date(sda(2), sda(1), year)
        Dim pnl As New Panel
        pnl = requestPnlCars(month)
        Dim c As Control
        Dim st() As String
        For Each c In pnl.Controls
            ' Skips the TYPEOFCAR button and finds the car button whose "@" index matches the
            ' cell's row. Its "type#plate" text fills the dialog.
            If TypeOf c Is Button And UCase(c.Name) <> "TYPEOFCAR" Then
                st = Split(c.Name, "@")
                If st.GetValue(1) = sda(0) Then
                    stats = Split(c.Text, "#")
                    Exit For
                End If
            End If
        Next
        frmIssVeh.cboxCarType.Text = stats(0)
        frmIssVeh.cboxNumPlate.Text = stats(1)
        frmIssVeh.txtStart.Text = stDate.ToShortDateString
        frmIssVeh.lblLoad.Text = "NEW"
        Dim frmIssDia As DialogResult
        frmIssDia = frmIssVeh.ShowDialog(Me)

        ' 2 is the value of DialogResult.Cancel. The planner is rebuilt only when the dialog
        ' closes with that result.
        If frmIssDia = &H2 Then
            SelectContract()
            clearBookings()
            drawBookings()
        End If
    End Sub

    ''' <summary>
    ''' Fills the receive dialog with the plate and car type of the selected booking's contract,
    ''' using a join between CONTRACT and MST_CAR. The Receive button is enabled only when that join
    ''' returns a row.
    ''' </summary>
    Private Sub popReceiveVeh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popReceiveVeh.Click
        Dim frmRecVeh As New receiveVeh
        Dim con_ID As String
        con_ID = Split(selectedBooking.Name, "-").GetValue(1)
        objCon.Query = " SELECT CONTRACT.Car_Num_Plate,MST_CAR.Car_Type,CONTRACT.Cont_ID From " & _
        " MST_CAR INNER JOIN " & _
        "CONTRACT ON  MST_CAR.Car_Num_Plate = CONTRACT.Car_Num_Plate " & _
        "WHERE CONTRACT.Cont_ID = '" & QuoteSql(con_ID) & "'"
        Dim ds As DataSet
        ds = objCon.CRM_Find
        If ds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds.Tables(0).Rows(0)(0)) Then
                frmRecVeh.txtNumPlate.Text = ds.Tables(0).Rows(0)(0)
            End If
            If Not IsDBNull(ds.Tables(0).Rows(0)(1)) Then
                frmRecVeh.txtCarType.Text = ds.Tables(0).Rows(0)(1)
            End If
            frmRecVeh.lblConID.Text = ds.Tables(0).Rows(0)(2)
            frmRecVeh.btnReceive.Enabled = True
            frmRecVeh.Owner = Me
        End If

        Dim frmrecDio As DialogResult
        frmrecDio = frmRecVeh.ShowDialog(Me)
        ' As with the issue dialog, the planner is redrawn only on result 2.
        If frmrecDio = &H2 Then
            SelectContract()
            clearBookings()
            drawBookings()
        End If
    End Sub

    ''' <summary>
    ''' Chooses the context-menu items by the height of the clicked label. Empty grid cells are
    ''' intSize pixels high and booking labels are intSize-2 pixels high.
    ''' </summary>
    Private Sub Popup_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles Popup.Popup
        Dim ln As New ContextMenu
        ln = sender
        Dim lblsource As New Label
        lblsource = ln.SourceControl
        If lblsource.Height = intSize Then
            gridLabel = New Label
            gridLabel = lblsource
            ' On an empty cell only item 0 is enabled. Item 4 is added when a cut or copy is
            ' pending in bookingStatus.
            ln.MenuItems(0).Enabled = True
            ln.MenuItems(1).Enabled = False
            ln.MenuItems(2).Enabled = False
            ln.MenuItems(3).Enabled = False
            ln.MenuItems(5).Enabled = False
            ln.MenuItems(6).Enabled = False
            If bookingStatus = "cut" Or bookingStatus = "copy" Then
                ln.MenuItems(4).Enabled = True
            Else
                ln.MenuItems(4).Enabled = False
            End If
        ElseIf lblsource.Height = intSize - 2 Then
            Dim ds As DataSet
            Dim stats() As String
            stats = Split(lblsource.Name, "-")
            objCon = New connect
            ds = New DataSet
            objCon.Query = " Select Close_Flag from Contract where Cont_Id = '" & QuoteSql(stats(1)) & "' "
            ds = objCon.CRM_Find()

            ' On a booking, items 1, 2, 3 and 5 are enabled. Item 6 stays enabled only while the
            ' contract's Close_Flag is "N".
            Popup.MenuItems(0).Enabled = False
            Popup.MenuItems(1).Enabled = True
            Popup.MenuItems(2).Enabled = True
            Popup.MenuItems(3).Enabled = True
            Popup.MenuItems(4).Enabled = False
            Popup.MenuItems(5).Enabled = True
            If ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0)(0) = "N" Then
                    Popup.MenuItems(6).Enabled = True
                Else
                    Popup.MenuItems(6).Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub popCutRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popCutRes.Click
        ' The cut and copy handlers only record the mode in bookingStatus. The Popup handler reads
        ' it to enable item 4 on an empty cell.
        bookingStatus = "cut"
    End Sub

    Private Sub popCopyRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popCopyRes.Click
        bookingStatus = "copy"
    End Sub

    Private Sub popDeleteRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popDeleteRes.Click
        bookingStatus = "delete"
        deleteRes()
        enable(False)
    End Sub

    ''' <summary>
    ''' Deletes the selected booking's contract together with its expense and payment rows, which
    ''' share the contract ID. It then rebuilds the planner from the database.
    ''' </summary>
    Public Function deleteRes()
        objCon = New connect
        Dim id = Split(selectedBooking.Name, "-").GetValue(1)
        objCon.Query = " Select Book_Flag,car.Car_Num_Plate,cont.Close_Flag From Mst_Car car, Contract cont " & _
        "Where cont.Car_Num_Plate =  car.Car_Num_Plate and cont.Cont_ID = '" & QuoteSql(id) & "'"
        Dim ds As New DataSet
        ds = objCon.CRM_Find
        objCon.nonQuery = "Delete from Contract where Cont_Id = '" & QuoteSql(id) & "'"
        objCon.CRM_Save()
        objCon.nonQuery = "Delete from DTL_EXPENSE where Cont_ID = '" & QuoteSql(id) & "'"
        objCon.CRM_Save()
        objCon.nonQuery = "Delete from PAYMENT_DETAILS where Pay_ID = '" & QuoteSql(id) & "'"
        objCon.CRM_Save()
        SelectContract()
        clearBookings()
        drawBookings()
    End Function

End Class
