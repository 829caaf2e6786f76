''' <summary>
''' Draws and updates a year planner on a TabControl with one page per month and finds its
''' panels again by name. drawcar and both modes of drawPlaner must run before Addcars, addrows
''' and changeHolidays.
''' </summary>
Public Class Grid

    Dim clrBk As Color = Color.LightYellow 'Default Values For The Background, Fore Colors
    Dim clrFore As Color = Color.Blue
    Dim intTop As Integer = 0 'Default Values For The Positions
    Dim intLeft As Integer = 0
    Dim intSize As Integer = 25 'Default Values For The Label's Size
    Dim intCarWidth As Integer = 200 'Default Value For The Car's Width
    Dim intTopPad As Integer = 50 'Default Values For The Space On The Top And Left
    Dim intLeftPad As Integer = 2 'On Which The Label Array Will Be Drawn
    ''' <summary>
    ''' This one Font instance is handed to every caption and car button.
    ''' </summary>
    Dim fnt As Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold) 'Default Values For The Font
    Shared selected As Label 'Stores Label As Selected
    Dim tempclr As Color 'Temporarily Stores A Color Value
    Dim lblTemp As Label 'Temporarily Stores Label
    Public strTypeofCar As String = "TYPE OF CAR" 'Stores Value In Header
    ''' <summary>
    ''' TopPad is both the header height and the top of the car column and grid, and changing it
    ''' after drawing moves nothing.
    ''' </summary>
    Public Property TopPad() 'Public Property To Access Private
        Get
            Return intTopPad 'Variable And Change
        End Get
        Set(ByVal Value)
            intTopPad = Value
        End Set
    End Property
    Public Property LeftPad()
        Get
            Return intLeftPad
        End Get
        Set(ByVal Value)
            intLeftPad = Value
        End Set
    End Property
    ''' <summary>
    ''' The last day cell clicked, or Nothing before any click.
    ''' </summary>
    Public ReadOnly Property Selection()
        Get
            Return selected 'Only Read
        End Get
    End Property
    Public Property CarWidth()
        Get
            Return intCarWidth
        End Get
        Set(ByVal Value)
            intCarWidth = Value
        End Set
    End Property
    ''' <summary>
    ''' Only controls created after the change take the new colour, while changeHolidays
    ''' repaints the existing day labels.
    ''' </summary>
    Public Property bkColor()
        Get
            Return clrBk
        End Get
        Set(ByVal Value)
            clrBk = Value
        End Set
    End Property
    Public Property ForeColor()
        Get
            Return clrFore
        End Get
        Set(ByVal Value)
            clrFore = Value
        End Set
    End Property
    Public Property Top()
        Get
            Return intTop
        End Get
        Set(ByVal Value)
            intTop = Value
        End Set
    End Property
    Public Property Left()
        Get
            Return intLeft
        End Get
        Set(ByVal Value)
            intLeft = Value
        End Set
    End Property
    Public Property Size()
        Get
            Return intSize
        End Get
        Set(ByVal Value)
            intSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Controls already drawn keep the font they were given.
    ''' </summary>
    Public Property Font()
        Get
            Return fnt
        End Get
        Set(ByVal Value)
            fnt = Value
        End Set
    End Property
    ''' <summary>
    ''' Builds a header panel and, below it, a car column panel on each of the first twelve tab
    ''' pages. The TabControl must hold at least twelve pages, and the table needs
    ''' "Car_Num_Plate" and "Car_Type" columns.
    ''' </summary>
    Public Function drawcar(ByVal t As TabControl, ByVal yr As Integer, ByVal ds As DataSet) 'Writes The Car Column On Each Of The 12 Tab Pages
        Dim lbl As Button 'lbl Variable To Copy The Array
        Dim rwCount = ds.Tables(0).Rows.Count 'rwCount Variable Stores Count
        Dim intTemp As Integer 'Counter Variable
        Dim returntop As Integer = Top 'Temporary Variable
        For intTemp = 1 To 12 'For Maximum No. Of Months In Year
            Dim pnl = New Panel
            pnl.BorderStyle = BorderStyle.FixedSingle
            pnl.Left = 0
            pnl.Top = intTopPad
            pnl.Width = intCarWidth
            ' Each row takes intSize plus a 1 pixel gap, so with intSize 25, 10 cars and Top 0
            ' the height is 260.
            pnl.Height = (rwCount * (intSize + 1)) + 2 * Top
            pnl.Name = "pnlCars" + intTemp.ToString
            t.TabPages(intTemp - 1).Controls.Add(pnl)
            pnl.BringToFront()
            For jint2 = 1 To ds.Tables(0).Rows.Count 'For The Maximum No. Of Rows
                lbl = New Button 'Where The Array Will Be Copied Into
                lbl.TabStop = False
                ' The name is the plate, "@" and the 1-based row number, which Addcars splits
                ' to find the last row and to match plates.
                lbl.Name = ds.Tables(0).Rows(jint2 - 1).Item("Car_Num_Plate") + "@" + jint2.ToString
                lbl.Top = returntop
                lbl.Height = intSize
                lbl.Width = pnl.Width - 4 'Assigning Properties Of Label
                lbl.Left = 1
                lbl.Font = fnt 'Let fnt Be The Format For a Label's Text
                lbl.BackColor = clrBk
                lbl.ForeColor = clrFore
                lbl.Text = ds.Tables(0).Rows(jint2 - 1).Item("Car_Type") & "#" & ds.Tables(0).Rows(jint2 - 1).Item("Car_Num_Plate") & "#"
                pnl.Controls.Add(lbl) 'Add lbl To Pnl.Controls{pnl Is A Panel Control}
                returntop += intSize + 1
            Next
            ' Resets the top so the next tab starts its column at the same height.
            returntop = Top
            pnl = New Panel
            pnl.Left = 0
            pnl.Top = 0
            pnl.Width = intCarWidth
            ' The header height equals the car panel's top, so the header fills the space
            ' above the column.
            pnl.Height = intTopPad
            pnl.Name = "TYPE OF CAR"
            pnl.BorderStyle = BorderStyle.FixedSingle
            t.TabPages(intTemp - 1).Controls.Add(pnl)
            pnl.BringToFront()
            lbl = New Button 'Where The Array Will Be Copied Into
            lbl.TabStop = False
            lbl.Top = Top + 2
            lbl.Height = intSize
            lbl.Width = pnl.Width - 4 'Assigning Properties Of Label
            lbl.Left = 1
            lbl.Font = fnt 'Let fnt Be The Format For a Label's Text
            lbl.BackColor = Color.Blue
            lbl.ForeColor = Color.White
            lbl.TextAlign = ContentAlignment.MiddleCenter
            lbl.Text = strTypeofCar
            lbl.Name = "TypeOfCar"
            pnl.Controls.Add(lbl)
        Next
    End Function
    ''' <summary>
    ''' Appends only cars whose plates are not yet shown. It needs drawcar to have run, because
    ''' the count of rows already shown comes from the "pnlCars1" panel on the first tab.
    ''' </summary>
    Public Function Addcars(ByVal t As TabControl, ByVal yr As Integer, ByVal ds As DataSet)
        Dim flag As Boolean
        Dim carnum As Integer = 0
        Dim topval As Integer = 0
        Dim leftval As Integer = 0
        Dim lblVal As Button
        Dim currentrow, Flag2 As Integer
        Dim pnlVal As Panel
        Dim rowno = ds.Tables(0).Rows.Count
        For Each ctrlVal As Control In t.TabPages(0).Controls 'Iterate Through All The Panels That Represent The Car Typs
            If TypeOf (ctrlVal) Is Panel And ctrlVal.Name = "pnlCars1" Then 'Select One Tab Page From The TabCtl
                pnlVal = New Panel
                pnlVal = ctrlVal
                For Each ctrlvalLbl As Button In ctrlVal.Controls 'Iterate Through All The Label Controls Of That Particular Tab Page
                    currentrow = currentrow + 1 ' Tell Me The Number Of Each Row
                Next
                Exit For
            End If
        Next
        ' Number of rows still to add, which caps the additions below. For example, 12 data
        ' rows against 10 shown cars gives 2. When the data holds no more rows than are shown,
        ' nothing is added.
        Flag2 = rowno - currentrow 'Flag2 Variable Is Declared As The Difference Between The Rows Returned From The Database And Disp.Grid Rows
        For Each ctrlvalLbl1 As Control In pnlVal.Controls 'Iterate Through Correspondingly ok
            ' Button names end in "@" and the 1-based row number, so the button whose suffix
            ' equals the row count is the bottom one. New rows are placed beneath it, or at
            ' Top and Left when no button matches.
            If TypeOf (ctrlvalLbl1) Is Button And Split(ctrlvalLbl1.Name, "@").GetValue(1) = currentrow.ToString Then 'Select One Label Form The Panel Which Has Its Name Equal To The LastAdded Into The Display Grid Row 
                lblVal = New Button 'Instantiate
                lblVal = ctrlvalLbl1 'Copy LblVal To That Button Selected
                carnum = carnum + 1 'Increment The Car Number
                Exit For 'Get Out Of The Loop
            End If
        Next
        flag = True 'Flag Variable Is Used To Know If The Car Number Isn't Displayed In The First Column Of The Grid
        If carnum > 0 Then 'Check Whether The Car Number Is Greater Than 0
            topval = lblVal.Top + lblVal.Height + 1 'Place The New Row Beneath The Determined Row
            leftval = lblVal.Left 'Place It In The Left Of Column 1
        Else 'If It isn't
            topval = Top 'Set Top Corner Values
            leftval = Left
        End If
        For iRow = 0 To rowno - 1 'Iterate Till The Number Of Rows
            For Each ct As Control In pnlVal.Controls 'Iterate Through The Controls Of The Panel
                ' The part before "@" is the plate, so a plate already on screen is skipped
                ' and a plate that repeats in the data is added once only.
                If TypeOf (ct) Is Button And Split(ct.Name, "@").GetValue(0) = ds.Tables(0).Rows(iRow).Item("Car_Num_Plate") Then ' Compare Each Car Num With The Values In DataSet, If It Matches
                    flag = False 'Set Flag To False
                    Exit For 'And Forward To The Next Row
                End If
            Next
            If flag = True And Flag2 > 0 Then 'Operates When Flag Is True and Flag2 Greater Than Zero
                Flag2 = Flag2 - 1 'Just A Safety Measure To Avoid Infinite Loop
                For TabCnt = 0 To 11 'Iterate Through The 12 Tab Pages
                    For Each ctrlval As Control In t.TabPages(TabCnt).Controls
                        ' Of the panels this class draws, only the car column starts with "p",
                        ' so the new button goes into each of the twelve car columns at the
                        ' same position.
                        If TypeOf (ctrlval) Is Panel And ctrlval.Name.StartsWith("p") Then 'We Place Values Into The Display Gri Via Panel Indicator
                            pnlVal = New Panel
                            pnlVal = ctrlval
                            lblVal = New Button 'For The Entire Tab Pages
                            lblVal.Top = topval 'Define The Properties
                            lblVal.Left = leftval
                            lblVal.Text = ds.Tables(0).Rows(iRow).Item("Car_Type") & "#" & ds.Tables(0).Rows(iRow).Item("Car_Num_Plate") & "#"
                            ' The row number continues the count, keeping the "@" suffixes in
                            ' order for the next call.
                            lblVal.Name = ds.Tables(0).Rows(iRow).Item("Car_Num_Plate") + "@" + (currentrow + 1).ToString
                            lblVal.Height = intSize
                            lblVal.Width = pnlVal.Width - 4
                            lblVal.Font = fnt
                            lblVal.BackColor = clrBk
                            lblVal.ForeColor = clrFore
                            lblVal.TabStop = False
                            pnlVal.Controls.Add(lblVal) 'Add It To The Display Grid
                            ' Same height rule as drawcar, sized for every row of the data
                            ' set.
                            pnlVal.Height = (rowno * (intSize + 1)) + 2 * Top
                            Exit For 'Get Out
                        End If
                    Next
                Next
                currentrow = currentrow + 1 'Next Row
                ' The next row goes intSize plus a 1 pixel gap below this one.
                topval = lblVal.Top + intSize + 1 'Top Index To Add The Next Label
            End If
            flag = True 'Reset Flag
        Next
    End Function
    ''' <summary>
    ''' Adds one row of day cells, for car number cars, to the grid of every month and grows
    ''' each grid by one row.
    ''' </summary>
    Public Function addrows(ByVal t As TabControl, ByVal yr As Integer, ByVal cars As Integer, ByVal pop As ContextMenu, ByVal Monthdays As Boolean)
        Dim count As Integer    'It Is Used To Iterate
        Dim counter As Integer  'It Is Used To Know The No.Of. Days In A Month
        Dim dateReq As DateTime 'A Temporary Variable To Handle Date
        Dim lblReq As Label 'A Temp. Va. To Store Label
        Dim monthTab As Integer  'It Holds Month Tab Page Control
        Dim pnlMTab As Panel 'It Holds Panel Control
        Dim returntop, returnleft As Integer 'These Are The Temp Variables To Hold The Coordinates
        returnleft = Left 'They Store The Values Of Left And Top
        ' Rows are 1-based, so car 4 with intSize 25 and Top 0 starts at 78.
        returntop = Top + ((intSize + 1) * (cars - 1))
        For monthTab = 1 To 12  'For Maximum No. Of Months In A Year
            counter = DateTime.DaysInMonth(yr, monthTab)
            pnlMTab = requestMonthTab(t, monthTab)  'To Find Out The Panel Control That I Want To Draw The Labels
            Dim intName = pnlMTab.Name 'Hold The Name Of The Panel
            For count = 1 To counter  'For No. Of Days In A Month
                dateReq = myDate._date(monthTab, count, yr)  'Partition A Date On Its Day
                lblReq = New Label  'Instantiate Label
                lblReq.Top = returntop  'Define The Top And Left Of Label
                lblReq.Left = returnleft
                lblReq.Width = intSize  'Assign Width And Height
                lblReq.Height = intSize
                lblReq.BorderStyle = BorderStyle.None  'Let Its Border Style Be None
                ' Named like the cells of drawPlaner, starting with the car's row number, so
                ' changeHolidays can read the day and month back.
                lblReq.Name = cars.ToString + "-" + count.ToString + "-" + monthTab.ToString + "-" + (yr).ToString 'Let The Label's Name Be Its Date
                If dateReq.DayOfWeek = DayOfWeek.Sunday Then    'If The Day Is Sunday
                    lblReq.BackColor = Color.BurlyWood  'Then Its Color Red On Beige
                    lblReq.ForeColor = Color.Red
                Else
                    lblReq.ForeColor = clrFore  'Let Color Be Blue On White
                    lblReq.BackColor = clrBk
                End If
                lblReq.ContextMenu = pop 'Select The Label With Right Click
                AddHandler lblReq.Click, AddressOf lblSquare_Click
                pnlMTab.Controls.Add(lblReq) 'Add The Label To The Panel Control Declared Above
                returnleft = returnleft + intSize + 1  'Top And Left Values
            Next
            returnleft = Left
            ' The panel grows by exactly one row per call.
            pnlMTab.Height = pnlMTab.Height + (intSize + 1) 'Increment
        Next
    End Function
    ''' <summary>
    ''' With Monthdays False this draws the grid of day cells below the header space. With True
    ''' it draws the day-number row at the top of each tab. The returned height is that of the
    ''' December panel only.
    ''' </summary>
    Public Function drawPlaner(ByVal t As TabControl, ByVal yr As Integer, ByVal cars As Integer, ByVal pop As ContextMenu, ByVal Monthdays As Boolean) As Integer
        Dim rowcnt, colcnt, monthTab As Integer  'Rowcnt-        Count Used In For Loop To Determine The No. Of Rows
        Dim dateReq As DateTime 'Colcnt-         Count Used In For Loop To Determine The No Of Days
        Dim lblReq, lblCaptionRow As Label  'MonthTab-      Count Used In 1-12 For Loop 
        Dim pnlMTab As Panel 'Lblreq-       Label Control Of A Day Cell In The Plan Table
        Dim returntop, returnleft As Integer ' Lblcaptionrow-Label Control Of The Days Row In The Plan Table
        returnleft = 0 ' Iterate-      Number Of Days In A Month
        returntop = 0
        returnleft = Left
        returntop = Top
        If Monthdays = False Then 'Monthdays-Boolean Variable For The Type Of The Grid
            For monthTab = 1 To 12 'Maximum No. Of Months In A Year
                Dim iterate As Integer = DateTime.DaysInMonth(yr, monthTab) 'Number Of Labels Required As Days In That Month Of The Year
                pnlMTab = New Panel 'Panel Instantiate
                ' With intSize 25, 10 cars and Top 0 the grid is 262 high.
                pnlMTab.Height = (cars * (intSize + 1)) + 2 + Top  'Height Of The Panel
                pnlMTab.Top = intTopPad 'The Top Of Panel Is The Distance Between Top Of The Tab And The Panel 
                pnlMTab.Left = intCarWidth  'The Left Of Panel Is The Distance Between Left Of The Tab And The Panel
                ' One column per day plus a 1 pixel gap, plus 5 for the border, so a 31-day
                ' month at intSize 25 gives 811.
                pnlMTab.Width = ((intSize + 1) * iterate) + 2 + 3   'Define Panel Controls' Properties Of Width And Height
                pnlMTab.Name = monthTab.ToString + "-" + yr.ToString ' Name The Panel By Month And Year
                pnlMTab.BorderStyle = BorderStyle.FixedSingle
                pnlMTab.BackColor = System.Drawing.Color.LightYellow 'Assigning Color To The Panel
                pnlMTab.AutoScroll = False 'Autoscroll Property Doesn't Add Scroll Bar
                t.TabPages(monthTab - 1).Controls.Add(pnlMTab)  'Add The Panel To The Month's TabPage
                For rowcnt = 1 To cars  'Iterate Through Rows
                    For colcnt = 1 To iterate   'Iterate Through Columns
                        dateReq = myDate._date(monthTab, colcnt, yr)    'Find Out The Day Of That Particular Date By Month And No.Of.Days
                        lblReq = New Label  'New Label Variable Is Instantiated
                        ' Names read row-day-month-year, and changeHolidays splits them on "-"
                        ' to find the date again.
                        lblReq.Name = rowcnt.ToString + "-" + colcnt.ToString + "-" + monthTab.ToString + "-" + (yr).ToString
                        lblReq.Left = returnleft    'Returnleft Is The Left OF Panel Plus Tab Plus Previous Labels Width
                        lblReq.Top = returntop  'Returntop Is The Top Of Panel Plus  Tab Plus Previous Labels' Height
                        lblReq.Width = intSize  'Width Of A Label
                        lblReq.Height = intSize 'Height Of A Label
                        If dateReq.DayOfWeek = DayOfWeek.Sunday Then   'Find Dayofweek Of Date
                            lblReq.BackColor = System.Drawing.Color.BurlyWood
                            lblReq.ForeColor = System.Drawing.Color.Red 'If Condition Is True Sunday Is A Red Value Is Beige Color
                        Else
                            lblReq.ForeColor = clrFore 'Else Values With Assigned Fore&Back Colors
                            lblReq.BackColor = clrBk
                        End If
                        lblReq.ContextMenu = pop    'Popup Menu For Right Click
                        ' Only day cells get this handler, so Selection holds the last clicked
                        ' day cell and never a caption or a car button.
                        AddHandler lblReq.Click, AddressOf lblSquare_Click  '=> Handles The Clicking Event
                        pnlMTab.Controls.Add(lblReq)    ' Add The Label To The Panel Control
                        returnleft = returnleft + intSize + 1   'Add The Width Of A Label To The Left To Add Another Label
                    Next
                    returntop = returntop + intSize + 1 'After Oq.Loop For Next Row , Add The Height Of A Label
                    ' Columns start again at Left for each row, and Top is restored after each
                    ' month.
                    returnleft = Left   'Return The Control To The First Label End Of Previous Olp
                Next
                returntop = Top
            Next
        Else
            For monthTab = 1 To 12 'Maximum No. Of Months In A Year
                Dim iterate As Integer = DateTime.DaysInMonth(yr, monthTab) 'Number Of Days In That Month
                pnlMTab = New Panel 'Instantiate Panel Control
                pnlMTab.BackColor = System.Drawing.Color.LightYellow  'Assigning Color To The Panel
                pnlMTab.Top = 0 'The Top Of Panel Is The Distance Between Top Of The Tab And The Panel
                pnlMTab.Left = intCarWidth  'The Left Of Panel Is The Distance Between Left Of The Tab And The Panel
                pnlMTab.Width = ((intSize + 1) * iterate) + 2 + 3  'Define Panel Controls' Properties Of Width And Height
                pnlMTab.Height = intTopPad  'Height Of The Days Row
                pnlMTab.Name = "DAYS" + monthTab.ToString
                pnlMTab.BorderStyle = BorderStyle.FixedSingle
                t.TabPages(monthTab - 1).Controls.Add(pnlMTab) 'Add The Panel To The Month's TabPage
                pnlMTab.BringToFront()
                For colcnt = 1 To iterate   'Iterate Through Columns
                    lblCaptionRow = New Label   'Instantiate The Label For Days Row
                    lblCaptionRow.Font = fnt    'Font Attribute Is Assigned
                    lblCaptionRow.TextAlign = ContentAlignment.MiddleCenter 'TextAlign Be Centered
                    lblCaptionRow.Text = colcnt.ToString
                    lblCaptionRow.Name = "Day-" + colcnt.ToString + "-" + monthTab.ToString + "-" + yr.ToString 'Name Of Date
                    dateReq = myDate._date(monthTab, colcnt, yr)
                    If dateReq.DayOfWeek = DayOfWeek.Sunday Then
                        lblCaptionRow.BackColor = System.Drawing.Color.BurlyWood
                        lblCaptionRow.ForeColor = System.Drawing.Color.Red
                    Else
                        lblCaptionRow.ForeColor = clrFore
                        lblCaptionRow.BackColor = clrBk
                    End If
                    lblCaptionRow.Top = intTop + 1
                    lblCaptionRow.Left = returnleft    'When A New Column Was Added The Left Increases Hence Small
                    lblCaptionRow.Height = intSize
                    lblCaptionRow.Width = intSize
                    lblCaptionRow.Font = fnt
                    lblCaptionRow.TextAlign = ContentAlignment.MiddleCenter
                    lblCaptionRow.Text = colcnt.ToString
                    pnlMTab.Controls.Add(lblCaptionRow)
                    returnleft = returnleft + intSize + 1
                Next
                returnleft = Left   'Return The Control To The First Label End Of Previous Olp
            Next
        End If
        Return pnlMTab.Height
    End Function
    ''' <summary>
    ''' Recolours the day-number captions and the grid cells of every month from their names, so
    ''' it also applies bkColor and ForeColor changes made after drawing. Every non-Sunday label
    ''' is reset to those colours, replacing any other colour it had.
    ''' </summary>
    Public Function changeHolidays(ByVal t As TabControl, ByVal yr As Integer, ByVal cars As Integer) 'It Changes The Existing Holidays
        Dim pnlTemp As Panel 'Used To Instantiate Panel From A Control
        Dim strtemp(4) As String ' Holds All The Names Of All Labels
        Dim monthTab As Integer 'Monthtab Variable To Handle Each Month
        Dim dateReq As Date 'To Hold Date
        Dim pnl As Panel ' Holds The Month Panel
        For monthTab = 1 To 12 'Select Each Month Of The Year
            For Each ctrlPanel As Control In t.TabPages(monthTab - 1).Controls
                ' The "DAYS" panel is the only drawn panel whose name starts with "D".
                If TypeOf (ctrlPanel) Is Panel And ctrlPanel.Name.StartsWith("D") Then  'Only In That Particular Month Select The Day Panel
                    pnlTemp = New Panel     'Instantiate Panel
                    pnlTemp = ctrlPanel     'Let PnlTemp Be The Panel Control With The Days
                    Exit For    'Get Out Of The Loop
                End If
            Next
            pnl = New Panel    'Instantiate
            pnl = requestMonthTab(t, monthTab)
            For Each ctrlLbl As Control In pnlTemp.Controls 'Again Check The Controls Collection
                ' Labels with an empty name or a name ending in "B" are left untouched.
                If TypeOf (ctrlLbl) Is Label And Not ctrlLbl.Name = "" And Not ctrlLbl.Name.EndsWith("B") Then 'If The Control Is Of Type Label
                    ' Names are split on "-" so that index 1 is the day and index 2 the month.
                    ' This holds for day cells (row-day-month-year) and for captions
                    ' (Day-day-month-year) alike. A name with fewer than three parts fails
                    ' here.
                    strtemp = Split(ctrlLbl.Name, "-") 'Split The Name Into Its Date Formatted Like Store Day In Year To Access Day, Month, Year
                    dateReq = myDate._date(strtemp(2), strtemp(1), yr.ToString)
                    If dateReq.DayOfWeek = DayOfWeek.Sunday Then   'Check Dayofweek
                        ctrlLbl.BackColor = Color.BurlyWood 'If Day Of Week Is Sunday
                        ctrlLbl.ForeColor = Color.Red 'Let Its Color Be Red On Beige
                    Else
                        ctrlLbl.BackColor = clrBk   'Let The Back Color Be Default Values
                        ctrlLbl.ForeColor = clrFore
                    End If
                End If
            Next
            For Each ctrlLbl As Control In pnl.Controls 'Likwise Uppdate The Plan Grid 
                If TypeOf (ctrlLbl) Is Label And Not ctrlLbl.Name = "" And Not ctrlLbl.Name.EndsWith("B") Then
                    strtemp = Split(ctrlLbl.Name, "-") 'Split The Label Name Based On '-'
                    dateReq = myDate._date(strtemp(2), strtemp(1), yr.ToString)
                    If dateReq.DayOfWeek = DayOfWeek.Sunday Then
                        ctrlLbl.BackColor = Color.BurlyWood 'Changes The Backcolor Of The Labels
                        ctrlLbl.ForeColor = Color.Red 'Changes The Forecolor Of The Label
                    Else
                        ctrlLbl.BackColor = clrBk
                        ctrlLbl.ForeColor = clrFore
                    End If
                End If
            Next
        Next
    End Function
    ''' <summary>
    ''' Finds a month's day grid by elimination. Car column panels start with "p", the "TYPE OF
    ''' CAR" header panel starts with "T" and the "DAYS" panel starts with "D", while the grid
    ''' is named month-year and so starts with a digit. A new panel on a month tab whose name
    ''' starts with any other character could be returned instead. Nothing is returned when no
    ''' panel qualifies.
    ''' </summary>
    Private Function requestMonthTab(ByVal tab As TabControl, ByVal mon As Integer) As Panel
        'Returns The MonthTab At The Location
        Dim PanelMonth As Panel
        For Each ctrlPanel As Control In tab.TabPages(mon - 1).Controls 'In A Particular Tab Page
            If TypeOf (ctrlPanel) Is Panel And Not ctrlPanel.Name.StartsWith("p") And Not ctrlPanel.Name.StartsWith("T") And Not ctrlPanel.Name.StartsWith("D") Then
                PanelMonth = ctrlPanel 'Select An Entire Month
                Exit For 'Get Out Of The Loop
            End If
        Next
        Return PanelMonth 'Return The Entire Month As A Panel
    End Function
    ''' <summary>
    ''' Records the clicked day cell for Selection, which keeps it until another cell is
    ''' clicked.
    ''' </summary>
    Public Sub lblSquare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        selected = sender 'When A Label Is Clicked On The Plan Grid Then On The Car Grid
    End Sub
End Class
