Imports System.Data.SqlClient
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine  ' Object model for complete view of report.
Imports CrystalDecisions.Shared
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'the year of the month currently selected

    'mouse down booking moving booking and changing booking length

    'change in the coordinates of the mouse when the mouse is down and the booking is moved either
    'left or right 
    'is used ni MouseMove form event handler

    'displacement of the booking when mouse is down

#End Region

    'refreshing the data in the grids
    'tabcontrol index reflects the tab that was selected in the tab control
    Public Function refreshData()
        ' Each tab index maps to one grid. These queries must match the ones in the matching
        ' TextChanged and CheckedChanged handlers, or a refresh shows different rows than typing a
        ' date does.
        Select Case reportsTab.SelectedIndex
            Case 0
                'do nothing, Crystal reports handles this
            Case 1
                objCon = New connect
                ' The date text is parsed by CDate inside the query, so it must be in a form the
                ' database accepts. strSort is appended after "Order By Car_Type", so it may only
                ' be empty or a sort direction.
                objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
                 & "cont_Start AS  [START DATE],cont_End as [END DATE],Place_returned AS [RETURN PLACE]" _
                 & " from contract cont, MST_CAR car where " _
                 & " car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE And cont_Start = CDate('" & SqlText(txtTodayIssuedt.Text) _
                & "') " _
                 & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgTodayIssue)
                dgTodayIssue.DataSource = ds.Tables(0)

            Case 2
                objCon = New connect
                objCon.Query = "select cont.CAR_NUM_PLATE AS [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
                 & "cont_Start AS [START DATE]  ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
                 & " from contract cont, MST_CAR car where " _
                & " car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE And cont_End= CDate('" & SqlText(txtTodayReturnDt.Text) _
                & "') " _
                 & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgTodayReturn)
                dgTodayReturn.DataSource = ds.Tables(0)

            Case 3
                objCon = New connect
                If cbShowAll.Checked Then
                    objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
                     & " cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
                     & " from  contract cont, MST_CAR car" _
                     & " where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE" _
                     & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                Else
                    ' A contract is listed if it ends inside the range, or starts on or before the
                    ' range end and ends after it. For a range from the 1st to the 10th, contracts
                    ' 5th–8th, 8th–15th and 25th of the previous month to the 3rd are all shown,
                    ' while one starting on the 11th is not.
                    objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
                     & " cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
                     & " from  contract cont, MST_CAR car" _
                     & " where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE" _
                     & " and  ((cont_End >= CDate('" & SqlText(txtRentOutStart.Text) & "') and cont_end <= CDate('" & SqlText(txtRentOutEnDt.Text) _
                     & "')) or " & "( cont_start <=CDate('" & SqlText(txtRentOutEnDt.Text) & "') and " _
                     & "cont_end > CDate('" & SqlText(txtRentOutEnDt.Text) & "')))" _
                     & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
                End If

                ds = New DataSet
                ds = objCon.CRM_Find
                UnSelectRows(dgRentOut)
                dgRentOut.DataSource = ds.Tables(0)

            Case 4
                'will retrieve pre-bookings reserved for a future date
                objCon = New connect

                ' The right join keeps pre-bookings that have no partner, with an empty Partner
                ' column. The inner join with CUSTOMER drops any pre-booking that has no customer
                ' row.
                objCon.Query = " SELECT PRE_BOOKING.PreBook_ID AS [Pre-Booking ID], CUSTOMER.Cust_Name " _
                        & "As [Customer], PRE_BOOKING.PreBook_Start as [Start Date], " _
                        & "PRE_BOOKING.PreBook_End as [End Date], " _
                        & "PRE_BOOKING.AgPrice_Period as [Agreed Price], " _
                        & "PRE_BOOKING.AgPrice_Day as [Price Per Day]," _
                        & "MST_PARTNER.prtnr_Name as [Partner] " _
                        & " FROM MST_PARTNER RIGHT JOIN (PRE_BOOKING INNER JOIN CUSTOMER ON " _
                        & " PRE_BOOKING.PreBook_ID = CUSTOMER.PreBook_ID) ON " _
                        & " MST_PARTNER.prtnr_ID = PRE_BOOKING.prtnr_ID " _
                        & "WHERE  PRE_BOOKING.PreBook_Start >= CDate('" & Date.Today.Date _
                        & "') " _
                        & " AND PRE_BOOKING.Del_Flag = 'N' ORDER BY PRE_BOOKING.PreBook_Start " & strSort

                ds = New DataSet
                ds = objCon.CRM_Find

                UnSelectRows(dgExitPreBook)
                dgExitPreBook.DataSource = ds.Tables(0)
                dgExitPreBook.PreferredColumnWidth = 100
        End Select
    End Function

    'quotes in a date typed by the user are doubled so that it stays one text literal
    Private Function SqlText(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

#Region "Grid Modification"

    Private Sub txtTodayIssuedt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtTodayIssuedt.TextChanged
        ds = New DataSet
        objCon = New connect
        objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
         & "cont_Start AS  [START DATE],cont_End as [END DATE],Place_returned AS [RETURN PLACE]" _
         & " from contract cont, MST_CAR car where " _
         & " car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE And cont_Start = CDate('" & SqlText(txtTodayIssuedt.Text) _
         & "') " _
         & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
        ds = New DataSet
        ds = objCon.CRM_Find
        UnSelectRows(dgTodayIssue)
        dgTodayIssue.DataSource = ds.Tables(0)
    End Sub

    Private Sub btnTodayReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnTodayReturn.Click
        'launch calender
        Dim frmCalendar As New myCalendar
        Dim intretversion As Integer
        ' Only a Yes result copies the picked date. Setting the text box fires its TextChanged
        ' handler, which reloads the grid.
        intretversion = frmCalendar.ShowDialog(Me)

        If intretversion = DialogResult.Yes Then
            txtTodayReturnDt.Text = frmCalendar.Label1.Text
        End If
        frmCalendar.Dispose()

    End Sub

    Private Sub txtTodayReturnDt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtTodayReturnDt.TextChanged
        objCon = New connect
        objCon.Query = "select cont.CAR_NUM_PLATE AS [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
            & "cont_Start AS [START DATE]  ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
            & " from contract cont, MST_CAR car where " _
            & " car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE And cont_End= CDate('" & SqlText(txtTodayReturnDt.Text) _
            & "') " _
            & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
        ds = New DataSet
        ds = objCon.CRM_Find
        UnSelectRows(dgTodayReturn)
        dgTodayReturn.DataSource = ds.Tables(0)
    End Sub

    Private Sub btnRentOutStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnRentOutStart.Click
        'launch calender
        Dim frmCalendar As New myCalendar
        Dim intretversion As Integer
        intretversion = frmCalendar.ShowDialog(Me)

        If intretversion = DialogResult.Yes Then
            txtRentOutStart.Text = frmCalendar.Label1.Text
        End If
        frmCalendar.Dispose()


    End Sub

    Private Sub btnRentOutEnDt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnRentOutEnDt.Click
        Dim frmCalendar As New myCalendar
        Dim intretversion As Integer
        intretversion = frmCalendar.ShowDialog(Me)

        If intretversion = DialogResult.Yes Then
            txtRentOutEnDt.Text = frmCalendar.Label1.Text
        End If
        frmCalendar.Dispose()

    End Sub

    Private Sub txtRentOutStart_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtRentOutStart.TextChanged
        ' Nothing is queried until an end date exists. The end date handler has no such check.
        If txtRentOutEnDt.Text <> "" Then
            objCon = New connect
            objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
            & " cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
            & " from  contract cont, MST_CAR car" _
            & " where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE" _
            & " and  ((cont_End >= CDate('" & SqlText(txtRentOutStart.Text) & "') and cont_end <=CDate('" & _
            SqlText(txtRentOutEnDt.Text) _
            & "')) or " & "( cont_start <=CDate('" & SqlText(txtRentOutEnDt.Text) & "') and cont_end >CDate('" & _
            SqlText(txtRentOutEnDt.Text) _
            & "')))" _
            & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
            ds = New DataSet
            ds = objCon.CRM_Find
            UnSelectRows(dgRentOut)
            dgRentOut.DataSource = ds.Tables(0)
            ' Unchecking fires cbShowAll_CheckedChanged only if the box was checked, and that
            ' handler runs the same range query again.
            cbShowAll.Checked = False
        End If
    End Sub

    Private Sub txtRentOutEnDt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtRentOutEnDt.TextChanged

        objCon = New connect
        objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
        & " cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
        & " from  contract cont, MST_CAR car" _
        & " where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE" _
        & " and  ((cont_End >= CDate('" & SqlText(txtRentOutStart.Text) & "') and cont_end <= CDate('" & _
        SqlText(txtRentOutEnDt.Text) _
        & "')) or " & "( cont_start <= CDate('" & SqlText(txtRentOutEnDt.Text) & "') and cont_end > CDate('" & _
        SqlText(txtRentOutEnDt.Text) _
        & "')))" _
        & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
        ds = New DataSet
        ds = objCon.CRM_Find
        UnSelectRows(dgRentOut)
        dgRentOut.DataSource = ds.Tables(0)
        cbShowAll.Checked = False

    End Sub

    Private Sub cbShowAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbShowAll.CheckedChanged
        objCon = New connect

        objCon = New connect
        If cbShowAll.Checked Then
            objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
             & " cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
             & " from  contract cont, MST_CAR car" _
             & " where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE" _
             & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
        Else
            objCon.Query = "select cont.CAR_NUM_PLATE as [CAR NUMBER], CAR_TYPE AS [CAR BRAND], " _
             & " cont_start  AS [START DATE] ,cont_End AS [END DATE],Place_returned AS [RETURN PLACE]" _
             & " from  contract cont, MST_CAR car" _
             & " where car.CAR_NUM_PLATE = cont.CAR_NUM_PLATE" _
             & " and  ((cont_End >= CDate('" & SqlText(txtRentOutStart.Text) & "') and cont_end <= CDate('" & _
             SqlText(txtRentOutEnDt.Text) _
             & "')) or " & "( cont_start <=CDate('" & SqlText(txtRentOutEnDt.Text) & "') and " _
             & "cont_end > CDate('" & SqlText(txtRentOutEnDt.Text) & "')))" _
             & " and cont.Del_Flag = 'N' Order By Car_Type " & strSort
        End If

        ds = New DataSet
        ds = objCon.CRM_Find
        UnSelectRows(dgRentOut)
        dgRentOut.DataSource = ds.Tables(0)
    End Sub
#End Region

#Region "Pre/booking modifications"

    Public Sub lbl_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' make changes to the pre-booking/booking in the database. 
    ''' these changes are determined based on the movement of the booking around the screen
    ''' </summary>
    ''' <param name="sender">the pre-booking/booking label</param>
    ''' <param name="e">event handler required to retrieve the coordinates x and y of the mouse 
    ''' position on mouse up</param>
    ''' <remarks>the coordinates are relative to the booking label. the offset is 3 pixels from 
    ''' the side of the label
    ''' overlapping of bookings is worked out in the DashBoardClass module</remarks>
    Public Sub lbl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' mouseIsDown is only set by a left click while toolbar button 3 is pushed, so any other
        ' click just reselects the label.
        If mouseIsDown Then
            Dim intWidth As Integer
            Dim sizeUnit As Integer

            ' sizeUnit is one day cell plus a one-pixel gap. The +2 here and the -1 on each new
            ' width make a snapped width a whole number of cells minus 3. With intSize 20,
            ' sizeUnit is 21: a right-edge width of 58 becomes 60 (63 = 3 x 21), and 50 becomes 39
            ' (42 = 2 x 21).
            intWidth = sender.Width + 2
            sizeUnit = intSize + 1
            mouseIsDown = False
            sender.Cursor = Cursor 'get the old cursor back

            ' From here on _x and _y hold the label position relative to the grid, not the mouse
            ' position. lbl_MouseDown sets them back to screen coordinates before the next drag.
            _y = sender.Top - 1
            _x = sender.Left - 1

            'determine the displacement vertically and horizontally. Make it invariant of 
            'the relative position of the label to the cursor
            'offset from the left side of the form
            _y = _y - intLeftPad
            _x = _x - intLeftPad

            'determine whether the booking is on the edge or if it just needs to be snapped back
            'to the starting position of the day it was attached to
            'left movement
            If strMove = "left" Then
                strMove = ""
                'if left move greater than half width then snap to tht next day else snap to 
                'the start of the day containing the left edge of the label
                'this is the edge movement
                'size of the day increases to the difference between the left movement and (size-
                'left movement)
                If (intWidth Mod sizeUnit) >= (sizeUnit / 2) Then
                    sender.Width = sender.Width + (sizeUnit - intWidth Mod sizeUnit) - 1
                    sender.Left = sender.Left - (sizeUnit - intWidth Mod sizeUnit) + 1
                Else
                    'left movement
                    ' size of the day decreses to the number of pixels that it was moved by
                    sender.Width = sender.Width - (intWidth Mod sizeUnit) - 1
                    sender.Left = sender.Left + (intWidth Mod sizeUnit) + 1
                End If
            ElseIf strMove = "right" Then
                strMove = ""
                If (intWidth Mod sizeUnit) > (sizeUnit / 2) Then
                    sender.Width = sender.Width + (sizeUnit - intWidth Mod sizeUnit) - 1
                Else
                    sender.Width = sender.Width - (intWidth Mod sizeUnit) - 1
                End If
            Else 'handles the middle movement, for all cases
                'snap vertically
                If (_y Mod sizeUnit) > (sizeUnit / 2) Then
                    'round up
                    sender.Top = sender.Top + (sizeUnit - (_y Mod sizeUnit)) + 1
                Else
                    'round down
                    sender.Top = sender.Top - (_y Mod sizeUnit) + 1
                End If

                'snap horizontally 
                If (_x Mod sizeUnit) > (sizeUnit / 2) Then
                    'round up
                    sender.Left = sender.Left + (sizeUnit - (_x Mod sizeUnit)) + 1
                Else
                    'round down
                    sender.Left = sender.Left - (_x Mod sizeUnit) + 1
                End If
            End If

            'the displacement and change in width since the mouse down event was fired
            'change in the width
            intChangeInWidth = intBookWidth - sender.Width

            'displacements
            intDisplacement_X = intBook_X - sender.Left
            intDisplacement_Y = intBook_Y - sender.Top

            ''make the change in the datbase only if there is actually a change in the booking
            'i.e. booking is moved horizontally/vertically or stretched
            If ToolBar1.Buttons(3).Pushed = True Then
                If (intDisplacement_X <> 0 Or intDisplacement_Y <> 0 Or intChangeInWidth <> 0) Then
                    UpdateBookings(sender)
                End If
            End If

        End If
        ' This runs on every mouse up, including clicks that did not start a drag.
        SelectBooking(selectedBooking)
    End Sub

    ''' <summary>
    ''' controls the movement of the pre-booking/booking around the screen
    ''' has to adapt correctly to the x and y coordinates of the booking changing also
    ''' </summary>
    ''' <param name="sender">the pre-booking/booking label</param>
    ''' <param name="e">event handler</param>
    ''' <remarks>
    ''' pre-booking will resize and move according to the movement of the mouse on the 
    ''' screen
    ''' last modified 29 april 05</remarks>
    Public Sub lbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If mouseIsDown And ToolBar1.Buttons(3).Pushed Then
            Dim intChangeY As Integer 'the change in the vertical coordinate from when 
            'the mouse was on the pre-booking/booking label and the current scenario
            Dim intChangeX As Integer
            Dim shEndY As Short
            'current change in y and x coordinates of the mouse
            intChangeY = MousePosition.Y - _y
            intChangeX = MousePosition.X - _x

            _y = MousePosition.Y
            _x = MousePosition.X
            'show where the pre-booking/booking is being relocated by moving the box (horizontally
            'or vertically)

            'allow for edge expansion/contraction only if the cursor is close to the 
            'edge of the label
            'new cursor for the edge
            If (sender.Cursor.Equals(Cursors.SizeWE)) Then
                ' e.X is relative to the label. Adding it to Left and subtracting it from Width
                ' keeps the right edge where it was.
                If strMove = "left" Then
                    'if the booking is being moved to the left from the edge
                    sender.Left = sender.Left + e.X
                    sender.Width = sender.Width - e.X
                ElseIf strMove = "right" Then
                    'if the booking is being moved to the right from the edge
                    sender.Width = e.X + 3
                End If
            Else 'if in the middle
                'change the top
                sender.Top = sender.Top + intChangeY
                sender.Cursor = Cursors.Hand
                'change the left
                sender.Left = sender.Left + intChangeX

                'set the bouns of the label
                'constraint resizing in the vertical direction only
                If sender.Top > intLeftPad + (intSize * (dsCar.Tables(0).Rows.Count - 1)) + dsCar.Tables(0).Rows.Count Then
                    sender.Top = intLeftPad + (intSize * (dsCar.Tables(0).Rows.Count - 1)) + dsCar.Tables(0).Rows.Count
                End If
                If sender.Top < intLeftPad Then
                    sender.Top = intLeftPad
                End If


                shEndY = DateTime.DaysInMonth(year, monthTab.SelectedIndex + 1)


            End If
        Else
            'change in cursor from hand to SizeWE when the mouse moves near the 
            'edge of a pre-booking/booking
            If (e.X - sender.Width) = -3 Then
                sender.Cursor = Cursors.SizeWE
                strMove = "right"
            ElseIf e.X < 1 Then
                sender.Cursor = Cursors.SizeWE
                strMove = "left"
            Else
                sender.Cursor = Cursor
            End If

        End If

    End Sub

    ''' <summary>
    ''' The reset and the saved geometry below happen for any button and any toolbar state.
    ''' lbl_MouseUp measures the change against these saved values.
    ''' </summary>
    Private Sub lbl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'sets the mouse is down to true
        'ready for movement around the screen and right click menu operations
        If e.Button = MouseButtons.Left And (ToolBar1.Buttons(3).Pushed = True) Then
            mouseIsDown = True
            SelectBooking(sender)
            _x = MousePosition.X
            _y = MousePosition.Y
        End If

        'accounts for the change in the positions of the pre-booking/booking if the mouse
        'down/up event happens more than once on the same label
        intDisplacement_X = 0
        intDisplacement_Y = 0
        intChangeInWidth = 0
        intLossInWidth = 0

        'save the position of the prebooking so that the change can be found when 
        'the mouse down event takes place
        intBook_X = sender.left
        intBook_Y = sender.top
        intBookWidth = sender.width

        ' Bringing the label to the front keeps it drawn above any overlapping booking while it is
        ' dragged.
        sender.bringtofront()
        bookingStatus = "selected"

        miCutReservation.Enabled = True
        miDeleteReservation.Enabled = True

        selectedBooking = New Label
        selectedBooking = sender

        'enable menu items
        miCutReservation.Enabled = True
        miDeleteReservation.Enabled = True
        miEditReservation.Enabled = True
        miReceiveVehicle.Enabled = True

        'enable cut and delete button
        ToolBar1.Buttons(4).Enabled = True
        ToolBar1.Buttons(7).Enabled = True

        SelectBooking(selectedBooking)

    End Sub

    ''' <summary>
    ''' Date Created: 3 May 2005
    ''' shows the name and cost of the pre/booking which is hovered above
    ''' </summary>
    ''' <param name="sender">the pre/booking label</param>
    ''' <param name="e">event handler</param>
    ''' <remarks>
    ''' A tool tip is displayed instead of the status bar because the status bar is used for 
    ''' the commission and the partner
    ''' </remarks>
    Private Sub lbl_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strName As String
        Dim dblCost As Double
        Dim stToolTip As String
        Dim arrLabel() As String
        Dim dtStart As DateTime
        Dim dtEnd As DateTime

        'break up the name of the label 
        'form: partnerName-cont/pre-bookingID
        arrLabel = Split(sender.Name, "-")

        'find the contract/pre-booking and take out the customer name, the 
        'start date, the end date and the commission(if any)
        Dim intIndex As Integer
        For intIndex = 0 To dsCont.Tables(0).Rows.Count - 1
            'if contract/pre_booking is the same as the label clicked
            'extract the necessary data
            If arrLabel(1) = dsCont.Tables(0).Rows(intIndex)("Cont_Id") Then
                dblCost = dsCont.Tables(0).Rows(intIndex)("prtnr_Commisn")
                strName = dsCont.Tables(0).Rows(intIndex)("Cust_Name")
                dtStart = dsCont.Tables(0).Rows(intIndex)("Cont_Start")
                dtEnd = dsCont.Tables(0).Rows(intIndex)("Cont_End")
                Exit For
            End If
        Next

        'format the output
        stToolTip = "Booking person: " & strName & " Start Date: " & dtStart.ToString & " End Date: " & _
        dtEnd.ToString

        'if the label was clicked for a contract add the commission
        If dblCost > 0 Then
            stToolTip += " " & dblCost.ToString
        End If

        'change the width of the panel according to the width of the text
        StatusBar1.Panels(1).Text = stToolTip
        ' The panel width is a rough estimate from the character count. A 60-character tip at 8.25
        ' points gives 330 pixels.
        StatusBar1.Panels(1).Width = stToolTip.Length * Me.Font.SizeInPoints * (2 / 3)

        ToolTip1.SetToolTip(sender, stToolTip)
    End Sub
#End Region

End Class
