Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports TDCLib
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rebuilds the vertical and horizontal scroll bars on each of the twelve month tabs of t. Each
    ''' bar's range comes from how far that month's booking panel overflows the tab. Calling it
    ''' again replaces the old bars rather than stacking new ones, which is why miVehicle_Click can
    ''' call it after rows are added.
    ''' </summary>
    Public Function AddScrollBars(ByVal t As System.Windows.Forms.TabControl)
        Dim vbar As VScrollBar
        Dim hbar As HScrollBar
        For n As Integer = 1 To 12
            ' Only the month of dt matters here, because requestMonthTab picks the tab by dt.Month
            ' alone.
            Dim dt As DateTime = myDate._date(n, 1, year)
            Dim p As Panel = requestMonthTab(dt)
            Dim ctl As Control
            ' Removes the bars left by an earlier call. Disposing a control takes it out of this
            ' same collection while the loop is walking it.
            For Each ctl In t.TabPages.Item(n - 1).Controls
                If TypeOf ctl Is VScrollBar Then
                    ctl.Dispose()
                End If
                If TypeOf ctl Is HScrollBar Then
                    ctl.Dispose()
                End If
            Next
            ' The sweep runs again over the shrunken collection, so any bar still present after
            ' the first pass is also disposed.
            For Each ctl In t.TabPages.Item(n - 1).Controls
                If TypeOf ctl Is VScrollBar Then
                    ctl.Dispose()
                End If
                If TypeOf ctl Is HScrollBar Then
                    ctl.Dispose()
                End If
            Next
            vbar = New VScrollBar
            vbar.Top = intTopPad
            vbar.Left = t.Width - vbar.Width - t.Left - 8
            vbar.Height = t.Height - t.ItemSize.Height - vbar.Width - 8 - intTopPad
            ' The bar is enabled only when the panel is taller than the visible area.
            If p.Height > t.Height - t.ItemSize.Height - 10 - vbar.Width - intTopPad Then
                ' A user can scroll only up to Maximum minus LargeChange plus one. Adding intSize
                ' here and using LargeChange = intSize + 1 lets Value reach exactly the overflow.
                ' For a tab 600 high with item height 20, bar width 17 and intTopPad 30, the
                ' visible height in this formula is 525. An 800-high panel then gives a largest
                ' Value of 275.
                vbar.Maximum = p.Height - (t.Height - t.ItemSize.Height - 8 - vbar.Width - intTopPad) + intSize
                vbar.Minimum = 0
            Else
                vbar.Enabled = False
            End If
            vbar.SmallChange = 1
            vbar.LargeChange = intSize + 1
            ' The handler moves the panels on the tab picked by the form's month field, not tab n.
            ' It therefore relies on the scrolled bar being on the current month's tab.
            AddHandler vbar.Scroll, AddressOf vscrol_Scroll
            t.TabPages.Item(n - 1).Controls.Add(vbar)
            vbar.BringToFront()
            hbar = New HScrollBar
            hbar.SmallChange = 1
            hbar.LargeChange = intSize + 1
            If p.Width > t.Width - intCarWidth - t.ItemSize.Height - 8 - 10 Then
                ' This works like the vertical bar, leaving intCarWidth on the left for the car
                ' column. The largest reachable Value equals the overflow term in this formula,
                ' because LargeChange is intSize + 1.
                hbar.Maximum = p.Width - (t.Width - intCarWidth - 10 - vbar.Width - t.ItemSize.Width) + intSize
                hbar.Minimum = 0
            Else
                hbar.Enabled = False
            End If
            ' The bar starts right of the car column and stops short of the vertical bar, so the
            ' two do not overlap.
            hbar.Left = intCarWidth
            hbar.Top = t.Height - t.ItemSize.Height - hbar.Height - 8
            hbar.Width = t.Width - intCarWidth - vbar.Width - 10
            AddHandler hbar.Scroll, AddressOf hscrol_Scroll
            t.TabPages.Item(n - 1).Controls.Add(hbar)
            hbar.BringToFront()
        Next n
    End Function
    ''' <summary>
    ''' Scrolls the current month's booking panel sideways and moves the first panel whose name
    ''' starts with "D" by the same amount, keeping the two aligned. Value 0 puts both at
    ''' intCarWidth, and value 40 shifts both 40 pixels left.
    ''' </summary>
    Public Sub hscrol_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)
        Dim dt As DateTime = myDate._date(month, 1, year)
        Dim p As Panel = requestMonthTab(dt)
        p.Left = -sender.value + intCarWidth
        ' If no "D" panel is found, pposl stays this new detached panel, so the final assignment
        ' has no visible effect.
        Dim pposl As New Panel
        Dim ctl As Control
        For Each ctl In monthTab.TabPages.Item(month - 1).Controls
            If TypeOf ctl Is Panel And ctl.Name.StartsWith("D") Then
                pposl = ctl
                Exit For
            End If
        Next
        pposl.Left = -sender.value + intCarWidth
    End Sub
    ''' <summary>
    ''' Scrolls the current month's booking panel vertically and moves the car panel by the same
    ''' amount, so car rows stay beside their booking rows. The car panel is found by the same name
    ''' test that requestPnlCars uses.
    ''' </summary>
    Public Sub vscrol_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)
        Dim dt As DateTime = myDate._date(month, 1, year)
        Dim p As Panel = requestMonthTab(dt)
        p.Top = -sender.value + intTopPad
        Dim ctl As Control
        For Each ctl In monthTab.TabPages.Item(month - 1).Controls
            If TypeOf ctl Is Panel And ctl.Name.StartsWith("p") And ctl.Name.Length > 7 Then
                p = ctl
                Exit For
            End If
        Next
        ' If no car panel matched, p still refers to the booking panel, which is simply set to the
        ' same position again.
        p.Top = -sender.value + intTopPad
    End Sub
    ''' <summary>
    ''' Adds one or more labels for each contract in dsCont onto the month panels of the displayed
    ''' year. It only adds labels, so callers clear the old ones first, as miIssueVehicle_Click
    ''' does.
    ''' </summary>
    Public Function drawBookings()
        Dim p As Int32, st As Int32, en As Int32, cnt As Integer = 0
        Dim clrBook As Color, clrFlag As Char, p1 As Int32, clrForeColor As Color
        Dim lbl As Label
        Dim pnlMonth As Panel
        Dim ctlname As String, custName As String, Cont_Id As String
        Dim dtFrom As DateTime, dtTo As DateTime, New_dr As DataRow
        SelectContract()
        For st = 0 To dsCont.Tables(0).Rows.Count - 1
            custName = dsCont.Tables(0).Rows(st).Item("Cust_Name")
            dtFrom = dsCont.Tables(0).Rows(st).Item("Cont_Start")
            dtTo = dsCont.Tables(0).Rows(st).Item("Cont_End")
            ctlname = dsCont.Tables(0).Rows(st).Item("Car_Num_Plate")
            Cont_Id = dsCont.Tables(0).Rows(st).Item("Cont_Id")
            clrFlag = dsCont.Tables(0).Rows(st).Item("Close_Flag")
            ' Inclusive day count: a contract from the 3rd to the 5th gives p = 3 columns.
            p = DateDiff(DateInterval.Day, dtFrom, dtTo) + 1
            ' Contracts whose Close_Flag is "N" are drawn navy, and all others light gray.
            If clrFlag = "N" Then
                clrBook = Color.Navy
                clrForeColor = Color.White
            Else
                clrBook = Color.LightGray
                clrForeColor = Color.White
            End If
            Dim p2 As New Panel
            ' Finds the car's row number in the car panel of the current month tab. The button
            ' whose text has the plate as its second "#" field carries that row number after "@"
            ' in its name. UpdateVehicle keeps this numbering the same on all twelve tabs.
            p2 = requestPnlCars(month)
            For Each ctl As Control In p2.Controls
                If TypeOf ctl Is Button Then
                    Dim strsplit() As String = Split(ctl.Text, "#")
                    If strsplit(1) = ctlname Then
                        Dim do_split() As String = Split(ctl.Name, "@")
                        p1 = do_split(1)
                        Exit For
                    End If
                End If
            Next
            ' A contract spanning months is split into a first piece marked ">>", one centred
            ' piece for each whole month in between, and a last piece marked "<<". Each piece is
            ' drawn only when its month lies in the displayed year. Each piece has the full
            ' contract width, so the parts outside its month fall beyond the panel's edges.
            If dtFrom.Month <> dtTo.Month Then
                Dim new_dt As DateTime = myDate._date(dtTo.Month, 1, dtTo.Year)
                Dim from_dt As DateTime = myDate._date(dtFrom.Month, DateTime.DaysInMonth(dtFrom.Year, dtFrom.Month), dtFrom.Year)
                If dtFrom.Year = year Then

                    p = DateDiff(DateInterval.Day, dtFrom, dtTo) + 1
                    lbl = New Label
                    ' cnt keeps every label name unique, while all pieces of one contract share
                    ' Cont_Id as the second "-" part. pasteRes, EditRes and lbl_DoubleClick read
                    ' the id back from that part.
                    lbl.Name = cnt.ToString + "-" + Cont_Id + "-B"
                    cnt = cnt + 1
                    lbl.Font = fnt
                    lbl.BorderStyle = BorderStyle.Fixed3D
                    lbl.TextAlign = ContentAlignment.MiddleLeft
                    lbl.Text = ">> " + custName
                    lbl.BackColor = clrBook
                    lbl.ForeColor = clrForeColor
                    ' Rows and days sit on a pitch of intSize + 1, leaving a one-pixel gap. With
                    ' intSize 20 and intLeftPad 5, car row 3 gives Top 48, day 4 gives Left 69,
                    ' and a 3-day booking is 61 wide.
                    lbl.Top = (p1 - 1) * (intSize) + intLeftPad + p1
                    lbl.Left = (dtFrom.Day - 1) * (intSize) + intLeftPad + dtFrom.Day
                    lbl.Height = intSize - 2
                    lbl.Width = (intSize + 1) * p - 2
                    pnlMonth = New Panel
                    pnlMonth = requestMonthTab(dtFrom)
                    pnlMonth.Controls.Add(lbl)
                    lbl.BringToFront()
                    ' Every label gets the shared popup menu and the same mouse handlers. A
                    ' double-click reaches lbl_DoubleClick, which opens a report viewer for the
                    ' booking.
                    lbl.ContextMenu = Popup
                    AddHandler lbl.MouseDown, AddressOf lbl_MouseDown
                    AddHandler lbl.MouseUp, AddressOf lbl_MouseUp
                    AddHandler lbl.MouseMove, AddressOf lbl_MouseMove
                    AddHandler lbl.MouseHover, AddressOf lbl_MouseHover
                    AddHandler lbl.Click, AddressOf lbl_Click
                    AddHandler lbl.DoubleClick, AddressOf lbl_DoubleClick
                End If

                ' mid_dt walks the first day of each month after the start month and before the
                ' end month.
                Dim mid_dt As DateTime = myDate._date(dtFrom.Month, 1, dtFrom.Year).AddMonths(1)
                While mid_dt < new_dt
                    If mid_dt.Year = year Then
                        Dim mid_num As Int32 = DateDiff(DateInterval.Day, dtFrom, mid_dt)
                        lbl = New Label
                        lbl.Name = cnt.ToString + "-" + Cont_Id + "-B"
                        cnt = cnt + 1
                        lbl.Font = fnt
                        lbl.BorderStyle = BorderStyle.Fixed3D
                        lbl.TextAlign = ContentAlignment.MiddleCenter
                        lbl.Text = custName
                        lbl.BackColor = clrBook
                        lbl.ForeColor = clrForeColor
                        lbl.Top = (p1 - 1) * (intSize) + intLeftPad + p1
                        ' Shifts the label left by the days already shown in earlier months, so
                        ' the date grid still lines up. A contract starting on 30 January gives
                        ' mid_num 2 for 1 February, which puts the label's left edge two columns
                        ' before day 1.
                        lbl.Left = intLeftPad + 1 - (mid_num) * (intSize + 1)
                        lbl.Height = intSize - 2
                        lbl.Width = (intSize + 1) * p - 2
                        pnlMonth = requestMonthTab(mid_dt)
                        pnlMonth.Controls.Add(lbl)
                        lbl.BringToFront()
                        lbl.ContextMenu = Popup
                        AddHandler lbl.MouseDown, AddressOf lbl_MouseDown
                        AddHandler lbl.MouseUp, AddressOf lbl_MouseUp
                        AddHandler lbl.MouseMove, AddressOf lbl_MouseMove
                        AddHandler lbl.MouseHover, AddressOf lbl_MouseHover
                        AddHandler lbl.Click, AddressOf lbl_Click
                        AddHandler lbl.DoubleClick, AddressOf lbl_DoubleClick
                    End If
                    mid_dt = mid_dt.AddMonths(1)
                End While

                If dtTo.Year = year Then
                    p = DateDiff(DateInterval.Day, dtFrom, dtTo) + 1
                    Dim p_num As Int32 = DateDiff(DateInterval.Day, dtFrom, new_dt)
                    lbl = New Label
                    lbl.Name = cnt.ToString + "-" + Cont_Id + "-B"
                    cnt = cnt + 1
                    lbl.Font = fnt
                    lbl.BorderStyle = BorderStyle.Fixed3D
                    lbl.TextAlign = ContentAlignment.MiddleRight
                    lbl.Text = custName + " <<"
                    lbl.BackColor = clrBook
                    lbl.ForeColor = clrForeColor
                    lbl.Top = (p1 - 1) * (intSize) + intLeftPad + p1
                    ' p_num is the day count from the start to the first of the end month. Since
                    ' new_dt.Day is 1, this reduces to the same shift used for the middle pieces.
                    lbl.Left = (new_dt.Day - 1) * (intSize) + intLeftPad + new_dt.Day - (p_num) * (intSize + 1)
                    lbl.Height = intSize - 2
                    lbl.Width = (intSize + 1) * p - 2
                    pnlMonth = New Panel
                    pnlMonth = requestMonthTab(new_dt)
                    pnlMonth.Controls.Add(lbl)
                    lbl.BringToFront()
                    lbl.ContextMenu = Popup
                    AddHandler lbl.MouseDown, AddressOf lbl_MouseDown
                    AddHandler lbl.MouseUp, AddressOf lbl_MouseUp
                    AddHandler lbl.MouseMove, AddressOf lbl_MouseMove
                    AddHandler lbl.MouseHover, AddressOf lbl_MouseHover
                    AddHandler lbl.Click, AddressOf lbl_Click
                    AddHandler lbl.DoubleClick, AddressOf lbl_DoubleClick
                End If
            Else
                ' A single-month contract gets one centred label from its start day. The width
                ' formula equals (intSize + 1) * p - 2.
                p = DateDiff(DateInterval.Day, dtFrom, dtTo) + 1
                lbl = New Label
                lbl.Name = cnt.ToString + "-" + Cont_Id + "-B"
                cnt = cnt + 1
                lbl.Font = fnt
                lbl.BorderStyle = BorderStyle.Fixed3D
                lbl.TextAlign = ContentAlignment.MiddleCenter
                lbl.Text = custName
                lbl.BackColor = clrBook
                lbl.ForeColor = clrForeColor
                lbl.Top = (p1 - 1) * (intSize) + intLeftPad + p1
                lbl.Left = (dtFrom.Day - 1) * (intSize) + intLeftPad + dtFrom.Day
                lbl.Height = intSize - 2
                lbl.Width = (intSize) * p + p - 2
                pnlMonth = New Panel
                pnlMonth = requestMonthTab(dtFrom)
                pnlMonth.Controls.Add(lbl)
                lbl.BringToFront()
                lbl.ContextMenu = Popup
                AddHandler lbl.MouseDown, AddressOf lbl_MouseDown
                AddHandler lbl.MouseUp, AddressOf lbl_MouseUp
                AddHandler lbl.MouseMove, AddressOf lbl_MouseMove
                AddHandler lbl.MouseHover, AddressOf lbl_MouseHover
                AddHandler lbl.Click, AddressOf lbl_Click
                AddHandler lbl.DoubleClick, AddressOf lbl_DoubleClick
            End If
        Next st

    End Function
    ''' <summary>
    ''' Returns the booking panel of dt's month tab: the first panel whose name starts with none of
    ''' "p", "D" or "T". The year of dt is ignored, and the result is Nothing when no panel
    ''' qualifies.
    ''' </summary>
    Public Function requestMonthTab(ByVal dt As DateTime)
        For Each ctl As Control In monthTab.TabPages.Item(dt.Month - 1).Controls
            If TypeOf ctl Is Panel And Not ctl.Name.StartsWith("p") And Not ctl.Name.StartsWith("D") And Not ctl.Name.StartsWith("T") Then
                Return ctl
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the car panel of the given month tab: the first panel whose name starts with "p" and
    ''' is longer than 7 characters, or Nothing.
    ''' </summary>
    Public Function requestPnlCars(ByVal month)
        For Each ctl As Control In monthTab.TabPages(month - 1).Controls
            If TypeOf ctl Is Panel And ctl.Name.StartsWith("p") And ctl.Name.Length > 7 Then
                Return ctl
            End If
        Next
    End Function
    ''' <summary>
    ''' Opens the vehicle dialog. When it closes with Cancel, the planner's car rows are brought up
    ''' to date.
    ''' </summary>
    Private Sub miVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVehicle.Click
        Dim f As New Vehicle

        ' _dsTemp holds the car list from before the dialog. A larger row count after SelectCar is
        ' read as cars having been added.
        _dsTemp = dsCar

        If (f.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel) Then
            SelectCar()
            If (_dsTemp.Tables(0).Rows.Count < dsCar.Tables(0).Rows.Count) Then
                If (dsCar.Tables(0).Rows.Count > 0) Then
                    UpdateVehicle() ' a car renamed in the same visit keeps its row; Addcars then adds the new ones

                    Dim length1 As Int32, cnt As Int32
                    ' Counts the new cars. With 10 cars before and 12 after, length1 is 2 and
                    ' addrows runs for rows 12 and then 11.
                    length1 = dsCar.Tables(0).Rows.Count - _dsTemp.Tables(0).Rows.Count
                    grd = New Grid
                    ' Addcars runs with these colours, then the grid's normal colours are restored
                    ' for the rows added next.
                    grd.bkColor = Color.Violet
                    grd.ForeColor = Color.Yellow
                    grd.Left = intLeftPad
                    grd.Top = intLeftPad
                    grd.Size = intSize
                    grd.Addcars(monthTab, year, dsCar)
                    grd.bkColor = clrbackColor
                    grd.ForeColor = clrForeColor
                    grd.Top = intLeftPad
                    grd.Left = intLeftPad

                    For cnt = 0 To length1 - 1
                        grd.addrows(monthTab, year, dsCar.Tables(0).Rows.Count - cnt, Popup, False)
                    Next
                    ' The panels have grown, so the scroll bar ranges are rebuilt.
                    AddScrollBars(monthTab)
                End If
            Else
                ' With no added cars, only the existing buttons are relabeled.
                UpdateVehicle()

            End If

        End If

    End Sub
    ''' <summary>
    ''' Brings the car buttons in line with dsCar. A row whose type and plate match a button on the
    ''' January tab is left alone. Otherwise the button numbered pn + 1 on every tab is relabeled
    ''' with that row's type and plate.
    ''' </summary>
    Public Function UpdateVehicle()
        Dim pnl As Panel
        Dim ctl As Control
        ' The January tab's first "p" panel serves as the reference for all months.
        For Each ctl In monthTab.TabPages(0).Controls
            If TypeOf ctl Is Panel And ctl.Name.StartsWith("p") Then
                pnl = ctl
                Exit For
            End If
        Next
        Dim flg As Boolean = True
        Dim cnt As Int32 = dsCar.Tables(0).Rows.Count
        Dim pn As Int32
        For pn = 0 To cnt - 1
            Dim ctl2 As Control
            Dim ctl1 As Control
            Dim num_plate As String
            Dim num_plate_car As String
            Dim type As String
            Dim type_car As String
            Dim msg As String = (pn + 1).ToString ' row pn of dsCar is the button named "plate@" & pn + 1
            Dim j As Int32 = 1
            For Each ctl2 In pnl.Controls
                If TypeOf ctl2 Is Button Then
                    num_plate = Split(ctl2.Text, "#").GetValue(1)
                    type = Split(ctl2.Text, "#").GetValue(0)
                    ' Both plate and type must match, so a change to either makes the row count as
                    ' renamed.
                    If dsCar.Tables(0).Rows(pn).Item("Car_Num_Plate") = num_plate And dsCar.Tables(0).Rows(pn).Item("Car_Type") = type Then
                        flg = False
                        msg = Split(ctl2.Name, "@").GetValue(1)
                        Exit For
                    End If
                End If
            Next
            If flg = True Then

                For j = 1 To 12
                    For Each ctl1 In monthTab.TabPages.Item(j - 1).Controls
                        If TypeOf ctl1 Is Panel And ctl1.Name.StartsWith("p") Then
                            For Each ctl2 In ctl1.Controls
                                If TypeOf ctl2 Is Button Then
                                    If Split(ctl2.Name, "@").GetValue(1) = msg Then
                                        ' If row 3 gets a new plate, the button named with "@3" on
                                        ' each tab gets the text "type#newplate#" and the name
                                        ' "newplate@3". This is the format that drawBookings and
                                        ' pasteRes split on "#" and "@".
                                        ctl2.Text = dsCar.Tables(0).Rows(pn).Item("Car_Type") & "#" & dsCar.Tables(0).Rows(pn).Item("Car_Num_Plate") & "#"
                                        ctl2.Name = dsCar.Tables(0).Rows(pn).Item("Car_Num_Plate") & "@" & msg
                                        ' Exit For leaves only the button loop of this panel. The
                                        ' search continues on the tab's other panels.
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Next
                Next
            Else
                ' flg is reset so the next row starts as unmatched.
                flg = True
            End If
        Next


    End Function

    ''' <summary>
    ''' Like the report handlers after it, this opens a form modally and does nothing once it
    ''' closes.
    ''' </summary>
    Private Sub Issue_return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New rptIssue_Return
        frm.ShowDialog()
    End Sub


    Private Sub miRentedOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRentedOut.Click
        Dim frm As New rptRentedOut()
        frm.ShowDialog()
    End Sub


    Private Sub mitoday_Return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miToday_Return.Click
        Dim frm As New rptReturnToday()
        frm.ShowDialog()
    End Sub

    Private Sub miIncome_perCar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miIncome_perCar.Click
        Dim frm As New rptIncomeCar()
        frm.ShowDialog()
    End Sub

    Private Sub miBookingExist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBookingExist.Click
        Dim frm As New rptExisting
        frm.ShowDialog()
    End Sub

    Private Sub miNewReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNewReservation.Click
        Dim frm As New PreBooking
        frm.ShowDialog()
    End Sub

    Private Sub miTodayIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTodayIssue.Click
        Dim frm As New rptRentedToday()
        frm.ShowDialog()
    End Sub

    Private Sub miPartnerCommission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPartnerCommission.Click
        Dim frm As New rptpartner()
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the vehicle issue dialog. When it returns Cancel, contracts are reloaded and redrawn.
    ''' clearBookings must run before drawBookings, because drawBookings only adds labels.
    ''' </summary>
    Private Sub miIssueVehicle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miIssueVehicle.Click
        Dim frm As New dialogIssueVehicle
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            SelectContract()
            clearBookings()
            drawBookings()
        End If

    End Sub

End Class
