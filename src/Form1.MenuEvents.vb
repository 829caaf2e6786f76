' Handles the main form's menu and toolbar commands for the rental booking calendar: receiving a
' returned vehicle, editing contracts, moving between months and years, showing or hiding the
' bars, and listing or printing reports. The handlers share form-level state: bookingStatus and
' selectedBooking for the current booking, year and month for the calendar, grd, dsCar and dsCont
' for drawing, and ds and strSort for the reports. Each report tab's change handler loads ds and
' binds it to that tab's grid, and the print button later passes that same ds to the report, so a
' report tab must be selected before printing. Database reads set objCon.Query first and then call
' CRM_Find to get a DataSet.
Imports TDCLib
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '   Declaration of Global variable




    ' Crystal Report Details

#Region "Menu Events"
#Region "Bookings"


    ''' <summary>
    ''' The contract number is the second piece of the selected booking control's Name split on "-",
    ''' so a Name of "B-42-3" gives "42". If no booking is selected, the dialog still opens, but its
    ''' fields stay empty and its Receive button is not enabled here.
    ''' </summary>
    Private Sub miReceiveVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miReceiveVehicle.Click
        Dim receiveVeh As New receiveVeh()
        If bookingStatus = "selected" Then
            ' A Name without a hyphen splits into a one-element array, so GetValue(1) throws.
            Dim contNum As String = Split(selectedBooking.Name, "-").GetValue(1)

            ' objCon is reused rather than recreated here, so an earlier loader such as SelectCar
            ' or SelectContract must already have assigned it.
            objCon.Query = " SELECT CONTRACT.Car_Num_Plate,MST_CAR.Car_Type,Contract.Cont_End From  MST_CAR INNER JOIN CONTRACT ON " & _
                            " MST_CAR.Car_Num_Plate = CONTRACT.Car_Num_Plate WHERE CONTRACT.Cont_ID = '" & contNum & "'"

            Dim dsContract As DataSet = objCon.CRM_Find

            ' Only the first row is used, and its columns are read by position in SELECT order: 0
            ' is the plate, 1 the car type and 2 the contract end. Reordering the SELECT would put
            ' the wrong values into these text boxes. The Receive button is enabled only when a
            ' matching contract row exists.
            If dsContract.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(dsContract.Tables(0).Rows(0).Item(0)) Then receiveVeh.txtNumPlate.Text = dsContract.Tables(0).Rows(0).Item(0)
                If Not IsDBNull(dsContract.Tables(0).Rows(0).Item(1)) Then receiveVeh.txtCarType.Text = dsContract.Tables(0).Rows(0).Item(1)
                If Not IsDBNull(dsContract.Tables(0).Rows(0).Item(2)) Then receiveVeh.txtDate.Text = dsContract.Tables(0).Rows(0).Item(2)
                receiveVeh.btnReceive.Enabled = True
            End If
        End If
        ' When the dialog closes with Cancel, the year's contracts are reloaded into dsCont before
        ' the calendar is cleared and redrawn, so the drawing uses fresh data.
        If receiveVeh.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            SelectContract()
            clearBookings()
            drawBookings()
        End If
    End Sub


#End Region
#Region "View"

    ''' <summary>
    ''' The check mark is flipped first and the toolbar's visibility then follows it, so the menu
    ''' check and the toolbar stay in step.
    ''' </summary>
    Private Sub miToggleToolBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miToggleToolBar.Click
        miToggleToolBar.Checked = Not miToggleToolBar.Checked
        If miToggleToolBar.Checked Then
            ToolBar1.Visible = True
        Else
            ToolBar1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the toolbar toggle: the check state decides whether the status bar is
    ''' visible.
    ''' </summary>
    Private Sub mitoggleStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miToggleStatusBar.Click

        miToggleStatusBar.Checked = Not miToggleStatusBar.Checked
        If miToggleStatusBar.Checked Then
            StatusBar1.Visible = True
        Else
            StatusBar1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Buttons are told apart by comparing their caption with the ToolBarButtons entries, so a
    ''' button's Text is its key. Changing a caption, as the entries 3 and 15 branches do, changes
    ''' which branch its next click reaches.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case e.Button.Text
            Case ToolBarButtons(0)
                Dim preBook As New PreBooking
                preBook.ShowDialog()
            Case ToolBarButtons(1)
                If bookingStatus = "selected" Then
                    EditRes(selectedBooking)
                Else
                    Dim editContract As New dialogIssueVehicle
                    If editContract.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                        SelectContract()
                        clearBookings()
                        drawBookings()

                    End If
                End If
            Case ToolBarButtons(2)

            ' Entries 15 and 3 swap the caption of one button with its pushed state. A released
            ' button captioned with entry 3 that is pushed gets entry 15, and when released again
            ' it gets entry 3 back.
            Case ToolBarButtons(15)
                If e.Button.Pushed = False Then
                    e.Button.Text = ToolBarButtons(3)
                End If
            Case ToolBarButtons(3)
                If e.Button.Pushed = True Then
                    e.Button.Text = ToolBarButtons(15)
                End If
            ' Cut mode is only recorded here. Enabling the toolbar button at index 6 lets a later
            ' paste click act on the cut booking.
            Case ToolBarButtons(4)
                bookingStatus = "cut"
                ToolBar1.Buttons(6).Enabled = True

            Case ToolBarButtons(5)
            Case ToolBarButtons(6)
                ' The grid's current selection is saved in gridLabel before pasteRes runs, so the
                ' paste has a target cell.
                gridLabel = grd.Selection
                pasteRes(selectedBooking)
            Case ToolBarButtons(7)
                ' The status is set to "delete" before deleteRes runs, and enable(False)
                ' afterwards turns off the booking-specific controls.
                bookingStatus = "delete"
                deleteRes()
                enable(False)
            Case ToolBarButtons(8)
                ' Changing the year builds a new Grid because holidays depend on the year.
                ' changeHolidays takes the car count from dsCar, so SelectCar must have run. The
                ' bookings are cleared both before and after the grid is replaced and then
                ' redrawn.
                year = year - 1
                StatusBar1.Panels(0).Text = MonthName(month) & "," & year
                clearBookings()

                grd = New Grid
                grd.bkColor = clrbackColor
                grd.ForeColor = clrForeColor
                grd.changeHolidays(monthTab, year, dsCar.Tables(0).Rows.Count)
                clearBookings()
                drawBookings()
            Case ToolBarButtons(9)
                ' Only the month is reset; the year stays. Setting SelectedIndex raises
                ' monthTab_SelectedIndexChanged when the index actually changes, and that handler
                ' rewrites the status text using a "-" separator. If the index does not change,
                ' the "," form set here stays.
                month = DateTime.Now.Month
                StatusBar1.Panels(0).Text = MonthName(month) & "," & year
                monthTab.SelectedIndex = month - 1
            Case ToolBarButtons(10)
                year = year + 1
                StatusBar1.Panels(0).Text = MonthName(month) & "," & year
                clearBookings()

                grd = New Grid
                grd.bkColor = clrbackColor
                grd.ForeColor = clrForeColor
                grd.changeHolidays(monthTab, year, dsCar.Tables(0).Rows.Count)
                clearBookings()
                drawBookings()

            Case ToolBarButtons(11)
                ' The print button picks a report by the reports tab index. Index 0 has no case,
                ' and the button is disabled on that tab. Each case points the report tables at
                ' path, sets the heading and business parameters, binds ds, sets a selection
                ' formula, asks for a printer and prints.
                Select Case reportsTab.SelectedIndex
                    Case 1
                        objCon = New connect

                        objCon.Query = "SELECT CONTRACT.Cont_Start,CONTRACT.Cont_end,CONTRACT.place_returned,MST_CAR.Car_Num_Plate,MST_CAR.Car_Type FROM CONTRACT CONTRACT INNER JOIN MST_CAR MST_CAR " & _
                                        "ON CONTRACT.Business_ID = MST_CAR.Business_ID AND CONTRACT.Car_Num_Plate = MST_CAR.Car_Num_Plate "


                        objCon = New connect
                        Dim Crreportdoc As New CRRentedToday
                        ' Every table the report uses is pointed at the same path, so all of them
                        ' read from one database.
                        Crreportdoc.Database.Tables("CONTRACT").Location = path
                        Crreportdoc.Database.Tables("MST_CAR").Location = path

                        Dim strhead As String = "On " + txtTodayIssuedt.Text
                        Crreportdoc.SetParameterValue("heading", strhead)

                        'Pass the parameters for Business Details
                        Crreportdoc.SetParameterValue("business", bname)
                        Crreportdoc.SetParameterValue("Email", email)
                        Crreportdoc.SetParameterValue("Address", addrs)
                        Crreportdoc.SetParameterValue("Phone", phone)
                        Crreportdoc.SetParameterValue("Fax", fax)

                        ' ds holds whatever the tab handler last loaded. The selection formula
                        ' then narrows it inside the report: a start date that is at least and at
                        ' most the same date means contracts starting exactly on the date in
                        ' txtTodayIssuedt, and only rows with Del_Flag 'N' are kept.
                        Crreportdoc.SetDataSource(ds)

                        'Pass the selection String
                        Crreportdoc.RecordSelectionFormula = "{CONTRACT.Cont_Start} >= CDate('" + txtTodayIssuedt.Text + _
                                "') AND {CONTRACT.Cont_Start} <= CDate('" + txtTodayIssuedt.Text + _
                                "')  AND {CONTRACT.Del_Flag} = 'N' "
                        ' The print dialog is used only to pick a printer. Its printer name is
                        ' copied into the report's PrintOptions, and PrintToPrinter(1, False, 0,
                        ' 0) prints one uncollated copy, where start and end page 0 mean all
                        ' pages.
                        PrintDialog1.Document = PrintDocument1

                        PrintDialog1.ShowHelp = True

                        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Dim printerName As String = PrintDialog1.PrinterSettings.PrinterName

                            Crreportdoc.PrintOptions.PrinterName = printerName
                            Crreportdoc.PrintToPrinter(1, False, 0, 0)
                        End If
                        ' The report is closed and disposed whether or not the user confirmed
                        ' printing.
                        Crreportdoc.Close()
                        Crreportdoc.Dispose()

                    Case 2
                        RepView = New frmReportViewer
                        objCon = New connect

                        objCon.Query = "SELECT CONTRACT.Cont_Start,CONTRACT.Cont_end,CONTRACT.place_returned,MST_CAR.Car_Num_Plate,MST_CAR.Car_Type FROM CONTRACT CONTRACT INNER JOIN MST_CAR MST_CAR " & _
                                        "ON CONTRACT.Business_ID = MST_CAR.Business_ID AND CONTRACT.Car_Num_Plate = MST_CAR.Car_Num_Plate "
                        Dim Crreportdoc As New CRTodayreturn
                        Crreportdoc.Database.Tables("CONTRACT").Location = path
                        Crreportdoc.Database.Tables("MST_CAR").Location = path

                        Dim strhead As String = "On " + txtTodayReturnDt.Text
                        Crreportdoc.SetParameterValue("heading", strhead)

                        'Pass the parameters for Business Details
                        Crreportdoc.SetParameterValue("business", bname)
                        Crreportdoc.SetParameterValue("Email", email)
                        Crreportdoc.SetParameterValue("Address", addrs)
                        Crreportdoc.SetParameterValue("Phone", phone)
                        Crreportdoc.SetParameterValue("Fax", fax)

                        ' The return report keeps non-deleted contracts whose end date equals the
                        ' date in txtTodayReturnDt, which is the same date the tab's grid query
                        ' used.
                        Crreportdoc.SetDataSource(ds)

                        'Pass the selection String
                        Crreportdoc.RecordSelectionFormula = "{CONTRACT.Del_Flag} = 'N' AND {CONTRACT.Cont_end} = CDate('" + txtTodayReturnDt.Text + "')"


                        PrintDialog1.Document = PrintDocument1
                        PrintDialog1.ShowHelp = True

                        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Dim printerName As String = PrintDialog1.PrinterSettings.PrinterName
                            Crreportdoc.PrintOptions.PrinterName = printerName
                            Crreportdoc.PrintToPrinter(1, False, 0, 0)
                        End If
                        Crreportdoc.Close()
                        Crreportdoc.Dispose()
                    Case 3
                        objCon = New connect

                        objCon.Query = "SELECT MST_CAR.Car_Num_Plate,MST_CAR.Car_Type,CONTRACT.Cont_Start,CONTRACT.Cont_end, " & _
                        "CONTRACT.place_returned FROM MST_CAR MST_CAR INNER JOIN CONTRACT CONTRACT ON " & _
                        " MST_CAR.Business_ID = CONTRACT.Business_ID AND MST_CAR.Car_Num_Plate = CONTRACT.Car_Num_Plate "

                        Dim Crreportdoc As New CRRentedout
                        Crreportdoc.Database.Tables("CONTRACT").Location = path
                        Crreportdoc.Database.Tables("MST_CAR").Location = path

                        Dim strhead As String = "From '" + txtRentOutStart.Text + "' to '" + txtRentOutEnDt.Text
                        Crreportdoc.SetParameterValue("heading", strhead)

                        'Pass the parameters for Business Details
                        Crreportdoc.SetParameterValue("business", bname)
                        Crreportdoc.SetParameterValue("Email", email)
                        Crreportdoc.SetParameterValue("Address", addrs)
                        Crreportdoc.SetParameterValue("Phone", phone)
                        Crreportdoc.SetParameterValue("Fax", fax)

                        ' The rental report's formula keeps a contract if it ends within the
                        ' range, or if it starts by the range end and ends after it. For a range
                        ' of 1–30 June, 20 May–5 June matches the first clause, 25 June–10 July
                        ' matches the second, and 1 May–31 July also matches the second.
                        Crreportdoc.SetDataSource(ds)

                        'Pass the selection String
                        Crreportdoc.RecordSelectionFormula = "{CONTRACT.Del_Flag} = 'N' AND  (({CONTRACT.Cont_End} >= CDate('" + txtRentOutStart.Text + "') AND  {CONTRACT.Cont_End} <=CDate('" + txtRentOutEnDt.Text + "')) " & _
                                                             "OR  ( {CONTRACT.Cont_Start} <=CDate('" + txtRentOutEnDt.Text + "') AND  {CONTRACT.Cont_End} > CDate('" + txtRentOutEnDt.Text + "'))) "

                        PrintDialog1.Document = PrintDocument1
                        PrintDialog1.ShowHelp = True

                        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Dim printerName As String = PrintDialog1.PrinterSettings.PrinterName

                            Crreportdoc.PrintOptions.PrinterName = printerName
                            Crreportdoc.PrintToPrinter(1, False, 0, 0)

                        End If
                        Crreportdoc.Close()
                        Crreportdoc.Dispose()
                    Case 4
                        objCon = New connect
                        ' The window covers pre-bookings starting strictly after today and no
                        ' later than 30 days ahead. For a today of 1 March, that is starts from 2
                        ' March to 31 March. The dates are inserted as text in the current
                        ' culture's default format.
                        objCon.Query = "SELECT PRE_BOOKING.PreBook_Date,PRE_BOOKING.Car_type,PRE_BOOKING.PreBook_Start, " & _
                                        "PRE_BOOKING.PreBook_End FROM PRE_BOOKING PRE_BOOKING " & _
                                        " WHERE  PRE_BOOKING.PreBook_Start > CDate('" & Date.Today.Date & "') " & _
                                        "AND  PRE_BOOKING.PreBook_Start <= CDate('" & Date.Today.Date.AddDays(30) & "') " & _
                                        "ORDER BY  PRE_BOOKING.PreBook_Date ASC "
                        Dim Crreportdoc As New CRPreBooking
                        Crreportdoc.Database.Tables("PRE_BOOKING").Location = path

                        ' The heading shows today plus 1 through today plus 30 days, matching the
                        ' strict "after today" test. The Date elements are turned into strings
                        ' when they are stored in the String array.
                        Dim str() As String = New String() {"From '", Date.Today.Date.AddDays(1), "'  To '", Date.Today.Date.AddDays(30), "' Sorted by `Pre-Booking Date` "}
                        Dim strhead As String = String.Concat(str)
                        Crreportdoc.SetParameterValue("heading", strhead)

                        'Pass the parameters for Business Details
                        Crreportdoc.SetParameterValue("business", bname)
                        Crreportdoc.SetParameterValue("Email", email)
                        Crreportdoc.SetParameterValue("Address", addrs)
                        Crreportdoc.SetParameterValue("Phone", phone)
                        Crreportdoc.SetParameterValue("Fax", fax)

                        Crreportdoc.SetDataSource(ds)

                        'Pass the selection String
                        Crreportdoc.RecordSelectionFormula = ("{PRE_BOOKING.PreBook_Start} > CDate('" & Date.Today.Date & "') AND  {PRE_BOOKING.PreBook_Start} <= CDate('" & Date.Today.Date.AddDays(30) & "') ")


                        PrintDialog1.Document = PrintDocument1
                        PrintDialog1.ShowHelp = True

                        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Dim printerName As String = PrintDialog1.PrinterSettings.PrinterName

                            Crreportdoc.PrintOptions.PrinterName = printerName
                            Crreportdoc.PrintToPrinter(1, False, 0, 0)
                        End If
                        Crreportdoc.Close()
                        Crreportdoc.Dispose()
                End Select

            Case ToolBarButtons(12)
                ' Choosing ascending releases the descending button so that only one of the two
                ' looks pushed. strSort is appended to each report tab's ORDER BY clause, and
                ' refreshData reloads the data with the new order.
                strSort = "ASC"
                ToolBar1.Buttons(13).Pushed = False
                refreshData()
            Case ToolBarButtons(13)
                strSort = "DESC"
                ToolBar1.Buttons(12).Pushed = False
                refreshData()
        End Select
    End Sub
#End Region
#Region "Contracts"
    ''' <summary>
    ''' Same logic as the toolbar's edit button: a selected booking is edited directly, otherwise
    ''' the issue dialog opens, and a Cancel result reloads and redraws the contracts.
    ''' </summary>
    Private Sub miEditReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEditReservation.Click
        If bookingStatus = "selected" Then
            EditRes(selectedBooking)
        Else
            Dim editContract As New dialogIssueVehicle
            If editContract.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                SelectContract()
                clearBookings()
                drawBookings()

            End If
        End If
    End Sub
#End Region
#Region "Navigate"

    ''' <summary>
    ''' Same steps as the toolbar's next-year button: step the year, show it in the status bar,
    ''' rebuild the grid with that year's holidays and redraw the bookings.
    ''' </summary>
    Private Sub miNextYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNextYear.Click
        year = year + 1
        StatusBar1.Panels(0).Text = MonthName(month) & "," & year
        clearBookings()

        grd = New Grid
        grd.bkColor = clrbackColor
        grd.ForeColor = clrForeColor
        grd.changeHolidays(monthTab, year, dsCar.Tables(0).Rows.Count)
        clearBookings()
        drawBookings()
    End Sub

    ''' <summary>
    ''' Mirror of miNextYear_Click, with the year stepped back by one.
    ''' </summary>
    Private Sub miPrevYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPrevYear.Click
        year = year - 1
        StatusBar1.Panels(0).Text = MonthName(month) & "," & year
        clearBookings()

        grd = New Grid
        grd.bkColor = clrbackColor
        grd.ForeColor = clrForeColor
        grd.changeHolidays(monthTab, year, dsCar.Tables(0).Rows.Count)
        clearBookings()
        drawBookings()
    End Sub

    ''' <summary>
    ''' Same as the toolbar's current-month button, including the separator behaviour that depends
    ''' on whether the tab index changes.
    ''' </summary>
    Private Sub miCurrentMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCurrentMonth.Click
        month = DateTime.Now.Month
        StatusBar1.Panels(0).Text = MonthName(month) & "," & year
        monthTab.SelectedIndex = month - 1
    End Sub
    ''' <summary>
    ''' SelectedIndex is -1 when no tab is selected, so the guard skips that case. Tab index 0 maps
    ''' to month 1, and day becomes the month's length; for example, index 1 in 2024 gives month 2
    ''' and day 29.
    ''' </summary>
    Private Sub monthTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles monthTab.SelectedIndexChanged
        If (monthTab.SelectedIndex >= 0) Then
            month = monthTab.SelectedIndex + 1
            StatusBar1.Panels(0).Text = MonthName(month) & "-" & year
            day = Date.DaysInMonth(year, month)
        End If
    End Sub

    ''' <summary>
    ''' The partner form is shown modally without an owner window.
    ''' </summary>
    Private Sub miPartner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPartner.Click
        'Shows the Form Partner

        Dim frmpartner As Partner
        frmpartner = New Partner
        frmpartner.ShowDialog()
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The result is passed back through the form-level dsCar, not through the function's return
    ''' value. Deleted cars are included along with their Del_Flag, and the row count is what the
    ''' year handlers pass to changeHolidays.
    ''' </summary>
    Public Function SelectCar()
        'Function to genral dataset for the Cars in the Company

        objCon = New connect
        objCon.Query = "Select Car_Type, Car_Num_Plate,Del_Flag from MST_CAR"
        dsCar = New DataSet
        dsCar = objCon.CRM_Find
    End Function


    ''' <summary>
    ''' myDate._date is called as month, day, year to build 1 January and 31 December of the current
    ''' year. Non-deleted contracts are kept when their start or their end falls in that year. For
    ''' 2024, a contract running 20 Dec 2023 to 5 Jan 2024 matches on its end, while one running
    ''' from 2023 into 2025 matches neither clause. The result goes into dsCont for drawBookings.
    ''' </summary>
    Public Function SelectContract()

        'Funtion to generate dataset for Contract for the selected year


        Dim dtstart As Date = myDate._date(1, 1, year)
        Dim dtEnd As Date = myDate._date(12, 31, year)
        objCon = New connect
        objCon.Query = "select cust_Name,car.Car_Type,Cont.Car_Num_Plate,Cont_Id,Cont.Cust_Id, Cont_Start,Cont_End,prtnr_Commisn,Close_Flag from MST_Car car, Contract cont, Customer cust" & _
                       " where  cust.cust_Id =cont.Cust_Id and car.car_Num_Plate= cont.Car_Num_Plate and  cont.del_Flag = 'N'  and ((cont_start >= CDate('" & dtstart & "') and Cont_Start <= CDate('" & dtEnd & "'))" & _
                       " or  (cont_end >= CDate('" & dtstart & "') and Cont_End <= CDate('" & dtEnd & "')))"
        dsCont = New DataSet
        dsCont = objCon.CRM_Find

    End Function

    ''' <summary>
    ''' Selecting a report tab enables the print button on every tab except 0. It also fills that
    ''' tab's date boxes, queries with the current strSort, stores the result in the shared ds that
    ''' printing later binds, and clears the grid's row selection before rebinding.
    ''' </summary>
    Private Sub reportsTab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reportsTab.SelectedIndexChanged


        ' during a Change Event of the tab control index it will generate the specific report and assign DataSet to the respective Data Grid 

        If reportsTab.SelectedIndex = 0 Then
            'The First tab is the Grid so disable the Print scheme
            ToolBar1.Buttons(11).Enabled = False
        Else
            ToolBar1.Buttons(11).Enabled = True
        End If
        Select Case reportsTab.SelectedIndex
            Case 0

            Case 1
                ' Today's date is written to the text box first, and both this query and the
                ' printed report's formula read that same text, so the listing and the report use
                ' the same day.
                txtTodayIssuedt.Text = DateTime.Now.Date
                objCon = New connect
                objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], cont_Start AS  [START DATE],cont_End as [END DATE],Place_returned AS [RETURN PLACE] from contract cont, MST_CAR car where  car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE And cont_Start = CDate('" & txtTodayIssuedt.Text & "') " & _
                                " and cont.Del_Flag = 'N' Order By Car_Type " & strSort

                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgTodayIssue)
                dgTodayIssue.DataSource = ds.Tables(0)
            Case 2
                txtTodayReturnDt.Text = DateTime.Now.Date
                objCon = New connect
                objCon.Query = "select cont.CAR_NUM_PLATE AS [CAR NUMBER], CAR_TYPE AS [CAR BRAND], cont_Start AS [START DATE]  ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE] from contract cont, MST_CAR car where  car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE And cont_End= CDate('" & txtTodayReturnDt.Text & "') " & _
                                " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgTodayReturn)
                dgTodayReturn.DataSource = ds.Tables(0)
            Case 3
                Dim tmem As Integer
                ' The date range is the current month. For February 2024, tmem is 29, so the range
                ' runs from 1 to 29 February. With cbShowAll checked, the listing drops the date
                ' filter, but the printed report still applies the range formula built from these
                ' text boxes.
                tmem = DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month)
                txtRentOutStart.Text = myDate._date(DateTime.Now.Month, 1, DateTime.Now.Year)
                txtRentOutEnDt.Text = myDate._date(DateTime.Now.Month, tmem, DateTime.Now.Year)
                objCon = New connect
                If cbShowAll.Checked Then
                    objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND],  cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE] from  contract cont, MST_CAR car where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                Else
                    objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND],  cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE] from  contract cont, MST_CAR car where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE and " & _
                    " ((cont_End >= CDate('" & txtRentOutStart.Text & "') and cont_end <= CDate('" & txtRentOutEnDt.Text & "')) or ( cont_start <=CDate('" & txtRentOutEnDt.Text & "') and cont_end > CDate('" & txtRentOutEnDt.Text & "')))" & _
                    " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                End If
                'display the result in the current data grid.
                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgRentOut)
                dgRentOut.DataSource = ds.Tables(0)
            Case 4
                objCon = New connect
                ' The listing shows non-deleted pre-bookings starting today or later, while the
                ' printed pre-booking report starts after today. The partner table is on the RIGHT
                ' JOIN side, so bookings with no partner stay in the list with an empty Partner
                ' column.
                objCon.Query = " SELECT PRE_BOOKING.PreBook_ID AS [Pre-Booking ID], CUSTOMER.Cust_Name As [Customer], PRE_BOOKING.PreBook_Start as [Start Date], PRE_BOOKING.PreBook_End as [End Date], PRE_BOOKING.AgPrice_Period as [Agreed Price], PRE_BOOKING.AgPrice_Day as [Price Per Day],MST_PARTNER.prtnr_Name as [Partner]  FROM MST_PARTNER RIGHT JOIN (PRE_BOOKING INNER JOIN CUSTOMER ON " & _
                               " PRE_BOOKING.PreBook_ID = CUSTOMER.PreBook_ID) ON " & _
                               " MST_PARTNER.prtnr_ID = PRE_BOOKING.prtnr_ID WHERE " & _
                               " PRE_BOOKING.PreBook_Start >= CDate('" & Date.Today.Date & "') " & _
                               " AND PRE_BOOKING.Del_Flag = 'N' ORDER BY PRE_BOOKING.PreBook_Start " & strSort
                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgExitPreBook)
                dgExitPreBook.DataSource = ds.Tables(0)
                ' A preferred width of 100 is applied to this grid's columns.
                dgExitPreBook.PreferredColumnWidth = 100

            ' Tab 5 has no query, so ds and the grids keep their previous contents.
            Case 5

        End Select

    End Sub

End Class
