Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim appReader As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.AdminMenu = New System.Windows.Forms.MenuItem
        Me.miConfiguration = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miVehicle = New System.Windows.Forms.MenuItem
        Me.miPartner = New System.Windows.Forms.MenuItem
        Me.miPurge = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.miExit = New System.Windows.Forms.MenuItem
        Me.EditMenu = New System.Windows.Forms.MenuItem
        Me.miNewReservation = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.miIssueVehicle = New System.Windows.Forms.MenuItem
        Me.miReceiveVehicle = New System.Windows.Forms.MenuItem
        Me.miEditReservation = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.miCutReservation = New System.Windows.Forms.MenuItem
        Me.miPasteReservation = New System.Windows.Forms.MenuItem
        Me.miDeleteReservation = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.miExpense = New System.Windows.Forms.MenuItem
        Me.miTransactions = New System.Windows.Forms.MenuItem
        Me.ReportMenu = New System.Windows.Forms.MenuItem
        Me.miTodayIssue = New System.Windows.Forms.MenuItem
        Me.miRentedOut = New System.Windows.Forms.MenuItem
        Me.miToday_Return = New System.Windows.Forms.MenuItem
        Me.miIncome_perCar = New System.Windows.Forms.MenuItem
        Me.miIncomeClass = New System.Windows.Forms.MenuItem
        Me.miAnualIncome_Expense = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.miBookingExist = New System.Windows.Forms.MenuItem
        Me.miDailyStats = New System.Windows.Forms.MenuItem
        Me.miDailyExpense = New System.Windows.Forms.MenuItem
        Me.miDailyIncome = New System.Windows.Forms.MenuItem
        Me.miCardPayments = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.miPartnerCommission = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.miBookingsList = New System.Windows.Forms.MenuItem
        Me.miEditCustomer = New System.Windows.Forms.MenuItem
        Me.YearMenu = New System.Windows.Forms.MenuItem
        Me.miNextYear = New System.Windows.Forms.MenuItem
        Me.miPrevYear = New System.Windows.Forms.MenuItem
        Me.miCurrentMonth = New System.Windows.Forms.MenuItem
        Me.ViewMenu = New System.Windows.Forms.MenuItem
        Me.miToggleToolBar = New System.Windows.Forms.MenuItem
        Me.miToggleStatusBar = New System.Windows.Forms.MenuItem
        Me.HelpMenu = New System.Windows.Forms.MenuItem
        Me.miHelp = New System.Windows.Forms.MenuItem
        Me.miAbout = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.Sp1 = New System.Windows.Forms.StatusBarPanel
        Me.sp2 = New System.Windows.Forms.StatusBarPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButtonNew = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonEdit = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonInvoice = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonUnlock = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonCut = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonCopy = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPaste = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonDelete = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPrevYear = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonThisMonth = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonNextYear = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonPrint = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSortAsc = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonSortDesc = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonFindFast = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.monthTab = New System.Windows.Forms.TabControl
        Me.tabpageJanuary = New System.Windows.Forms.TabPage
        Me.tabpageFebruary = New System.Windows.Forms.TabPage
        Me.tabpageMarch = New System.Windows.Forms.TabPage
        Me.tabpageApril = New System.Windows.Forms.TabPage
        Me.tabpageMay = New System.Windows.Forms.TabPage
        Me.tabpageJune = New System.Windows.Forms.TabPage
        Me.tabpageJuly = New System.Windows.Forms.TabPage
        Me.tabpageAugust = New System.Windows.Forms.TabPage
        Me.tabpageSeptember = New System.Windows.Forms.TabPage
        Me.tabpageOctober = New System.Windows.Forms.TabPage
        Me.tabpageNovember = New System.Windows.Forms.TabPage
        Me.tabpageDecember = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.dgTodayIssue = New System.Windows.Forms.DataGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnTodayIssue = New System.Windows.Forms.Button
        Me.txtTodayIssuedt = New System.Windows.Forms.TextBox
        Me.lblSelectDate1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.dgTodayReturn = New System.Windows.Forms.DataGrid
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnTodayReturn = New System.Windows.Forms.Button
        Me.txtTodayReturnDt = New System.Windows.Forms.TextBox
        Me.lblSelectDate2 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.dgRentOut = New System.Windows.Forms.DataGrid
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cbShowAll = New System.Windows.Forms.CheckBox
        Me.btnRentOutEnDt = New System.Windows.Forms.Button
        Me.txtRentOutEnDt = New System.Windows.Forms.TextBox
        Me.lblTodate = New System.Windows.Forms.Label
        Me.btnRentOutStart = New System.Windows.Forms.Button
        Me.txtRentOutStart = New System.Windows.Forms.TextBox
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dgExitPreBook = New System.Windows.Forms.DataGrid
        Me.reportsTab = New System.Windows.Forms.TabControl
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Popup = New System.Windows.Forms.ContextMenu
        Me.popNewRes = New System.Windows.Forms.MenuItem
        Me.popEditRes = New System.Windows.Forms.MenuItem
        Me.popCutRes = New System.Windows.Forms.MenuItem
        Me.popCopyRes = New System.Windows.Forms.MenuItem
        Me.popPasteRes = New System.Windows.Forms.MenuItem
        Me.popDeleteRes = New System.Windows.Forms.MenuItem
        Me.popReceiveVeh = New System.Windows.Forms.MenuItem
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        CType(Me.Sp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sp2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.monthTab.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgTodayIssue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgTodayReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dgRentOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgExitPreBook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.reportsTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AdminMenu, Me.EditMenu, Me.ReportMenu, Me.YearMenu, Me.ViewMenu, Me.HelpMenu})
        '
        'AdminMenu
        '
        Me.AdminMenu.Index = 0
        Me.AdminMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miConfiguration, Me.MenuItem7, Me.miVehicle, Me.miPartner, Me.miPurge, Me.MenuItem6, Me.miExit})
        Me.AdminMenu.Text = "&Admin"
        '
        'miConfiguration
        '
        Me.miConfiguration.Index = 0
        Me.miConfiguration.Text = "&Configuration..."
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.Text = "-"
        '
        'miVehicle
        '
        Me.miVehicle.Index = 2
        Me.miVehicle.Text = "&Vehicle..."
        '
        'miPartner
        '
        Me.miPartner.Index = 3
        Me.miPartner.Text = "&Partner..."
        '
        'miPurge
        '
        Me.miPurge.Index = 4
        Me.miPurge.Text = "Purge All"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "-"
        '
        'miExit
        '
        Me.miExit.Index = 6
        Me.miExit.Text = "E&XIT"
        '
        'EditMenu
        '
        Me.EditMenu.Index = 1
        Me.EditMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miNewReservation, Me.MenuItem10, Me.miIssueVehicle, Me.miReceiveVehicle, Me.miEditReservation, Me.MenuItem3, Me.miCutReservation, Me.miPasteReservation, Me.miDeleteReservation, Me.MenuItem9, Me.miExpense, Me.miTransactions})
        Me.EditMenu.Text = "&Edit"
        '
        'miNewReservation
        '
        Me.miNewReservation.Index = 0
        Me.miNewReservation.Text = "PreBoo&king..."
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "-"
        '
        'miIssueVehicle
        '
        Me.miIssueVehicle.Index = 2
        Me.miIssueVehicle.Text = "&Booking..."
        '
        'miReceiveVehicle
        '
        Me.miReceiveVehicle.Index = 3
        Me.miReceiveVehicle.Text = "&Receive Vehicle..."
        Me.miReceiveVehicle.Visible = False
        '
        'miEditReservation
        '
        Me.miEditReservation.Index = 4
        Me.miEditReservation.Text = "E&dit Booking..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'miCutReservation
        '
        Me.miCutReservation.Enabled = False
        Me.miCutReservation.Index = 6
        Me.miCutReservation.Text = "C&ut Booking"
        '
        'miPasteReservation
        '
        Me.miPasteReservation.Enabled = False
        Me.miPasteReservation.Index = 7
        Me.miPasteReservation.Text = "&Past Booking"
        '
        'miDeleteReservation
        '
        Me.miDeleteReservation.Enabled = False
        Me.miDeleteReservation.Index = 8
        Me.miDeleteReservation.Text = "De&lete Booking"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 9
        Me.MenuItem9.Text = "-"
        '
        'miExpense
        '
        Me.miExpense.Index = 10
        Me.miExpense.Text = "E&xpenses..."
        '
        'miTransactions
        '
        Me.miTransactions.Index = 11
        Me.miTransactions.Text = "&Miscellaneous Transactions"
        '
        'ReportMenu
        '
        Me.ReportMenu.Index = 2
        Me.ReportMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miTodayIssue, Me.miRentedOut, Me.miToday_Return, Me.miIncome_perCar, Me.miIncomeClass, Me.miAnualIncome_Expense, Me.MenuItem36, Me.miBookingExist, Me.miDailyStats, Me.MenuItem38, Me.miPartnerCommission, Me.MenuItem1, Me.miBookingsList, Me.miEditCustomer})
        Me.ReportMenu.Text = "&Report"
        '
        'miTodayIssue
        '
        Me.miTodayIssue.Index = 0
        Me.miTodayIssue.Text = "Car &Issued Today"
        '
        'miRentedOut
        '
        Me.miRentedOut.Index = 1
        Me.miRentedOut.Text = "Car Rented &Out"
        '
        'miToday_Return
        '
        Me.miToday_Return.Index = 2
        Me.miToday_Return.Text = "Car Re&turning Today"
        '
        'miIncome_perCar
        '
        Me.miIncome_perCar.Index = 3
        Me.miIncome_perCar.Text = "I&ncome per Car"
        '
        'miIncomeClass
        '
        Me.miIncomeClass.Index = 4
        Me.miIncomeClass.Text = "Income &per Class"
        '
        'miAnualIncome_Expense
        '
        Me.miAnualIncome_Expense.Index = 5
        Me.miAnualIncome_Expense.Text = "&Annual Income  Expense"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 6
        Me.MenuItem36.Text = "-"
        '
        'miBookingExist
        '
        Me.miBookingExist.Index = 7
        Me.miBookingExist.Text = "&Existing Pre-Booking"
        '
        'miDailyStats
        '
        Me.miDailyStats.Index = 8
        Me.miDailyStats.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miDailyExpense, Me.miDailyIncome, Me.miCardPayments})
        Me.miDailyStats.Text = "Daily &Statistics      "
        '
        'miDailyExpense
        '
        Me.miDailyExpense.Index = 0
        Me.miDailyExpense.Text = "Expenses"
        '
        'miDailyIncome
        '
        Me.miDailyIncome.Index = 1
        Me.miDailyIncome.Text = "Income"
        '
        'miCardPayments
        '
        Me.miCardPayments.Index = 2
        Me.miCardPayments.Text = "Card Payments"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 9
        Me.MenuItem38.Text = "-"
        '
        'miPartnerCommission
        '
        Me.miPartnerCommission.Index = 10
        Me.miPartnerCommission.Text = "Partner &Commission"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 11
        Me.MenuItem1.Text = "-"
        '
        'miBookingsList
        '
        Me.miBookingsList.Index = 12
        Me.miBookingsList.Text = "Bookings &List"
        '
        'miEditCustomer
        '
        Me.miEditCustomer.Index = 13
        Me.miEditCustomer.Text = "Customer..."
        '
        'YearMenu
        '
        Me.YearMenu.Index = 3
        Me.YearMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miNextYear, Me.miPrevYear, Me.miCurrentMonth})
        Me.YearMenu.Text = "&Year"
        '
        'miNextYear
        '
        Me.miNextYear.Index = 0
        Me.miNextYear.Text = "GoTo &Next Year"
        '
        'miPrevYear
        '
        Me.miPrevYear.Index = 1
        Me.miPrevYear.Text = "GoTo &Previous Year"
        '
        'miCurrentMonth
        '
        Me.miCurrentMonth.Index = 2
        Me.miCurrentMonth.Text = "Current &Month"
        '
        'ViewMenu
        '
        Me.ViewMenu.Index = 4
        Me.ViewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miToggleToolBar, Me.miToggleStatusBar})
        Me.ViewMenu.Text = "&View"
        '
        'miToggleToolBar
        '
        Me.miToggleToolBar.Checked = True
        Me.miToggleToolBar.Index = 0
        Me.miToggleToolBar.Text = "&Tool Bar"
        '
        'miToggleStatusBar
        '
        Me.miToggleStatusBar.Checked = CType(appReader.GetValue("MenuItem21.Checked", GetType(System.Boolean)), Boolean)
        Me.miToggleStatusBar.Index = 1
        Me.miToggleStatusBar.Text = "&Status Bar"
        '
        'HelpMenu
        '
        Me.HelpMenu.Index = 5
        Me.HelpMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miHelp, Me.miAbout})
        Me.HelpMenu.Text = "&Help"
        '
        'miHelp
        '
        Me.miHelp.Index = 0
        Me.miHelp.Text = "&Help..."
        '
        'miAbout
        '
        Me.miAbout.Index = 1
        Me.miAbout.Text = "&About..."
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 491)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Sp1, Me.sp2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(888, 22)
        Me.StatusBar1.TabIndex = 0
        '
        'Sp1
        '
        Me.Sp1.Text = "Year"
        Me.Sp1.Width = 150
        '
        'sp2
        '
        Me.sp2.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sp2.Width = 10
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(224, 256)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(320, 120)
        Me.TabControl1.TabIndex = 1
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButtonNew, Me.ToolBarButtonEdit, Me.ToolBarButtonInvoice, Me.ToolBarButtonUnlock, Me.ToolBarButtonCut, Me.ToolBarButtonCopy, Me.ToolBarButtonPaste, Me.ToolBarButtonDelete, Me.ToolBarButtonPrevYear, Me.ToolBarButtonThisMonth, Me.ToolBarButtonNextYear, Me.ToolBarButtonPrint, Me.ToolBarButtonSortAsc, Me.ToolBarButtonSortDesc, Me.ToolBarButtonFindFast})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(70, 40)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(888, 46)
        Me.ToolBar1.TabIndex = 2
        '
        'ToolBarButtonNew
        '
        Me.ToolBarButtonNew.ImageIndex = 0
        Me.ToolBarButtonNew.Text = "New"
        '
        'ToolBarButtonEdit
        '
        Me.ToolBarButtonEdit.ImageIndex = 1
        Me.ToolBarButtonEdit.Text = "Edit"
        '
        'ToolBarButtonInvoice
        '
        Me.ToolBarButtonInvoice.ImageIndex = 2
        Me.ToolBarButtonInvoice.Text = "Invoice"
        Me.ToolBarButtonInvoice.Visible = False
        '
        'ToolBarButtonUnlock
        '
        Me.ToolBarButtonUnlock.ImageIndex = 3
        Me.ToolBarButtonUnlock.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonUnlock.Text = "UnLock"
        '
        'ToolBarButtonCut
        '
        Me.ToolBarButtonCut.Enabled = False
        Me.ToolBarButtonCut.ImageIndex = 4
        Me.ToolBarButtonCut.Text = "Cut"
        '
        'ToolBarButtonCopy
        '
        Me.ToolBarButtonCopy.ImageIndex = 5
        Me.ToolBarButtonCopy.Text = "Copy"
        Me.ToolBarButtonCopy.Visible = False
        '
        'ToolBarButtonPaste
        '
        Me.ToolBarButtonPaste.Enabled = False
        Me.ToolBarButtonPaste.ImageIndex = 6
        Me.ToolBarButtonPaste.Text = "Paste"
        '
        'ToolBarButtonDelete
        '
        Me.ToolBarButtonDelete.Enabled = False
        Me.ToolBarButtonDelete.ImageIndex = 7
        Me.ToolBarButtonDelete.Text = "Delete"
        '
        'ToolBarButtonPrevYear
        '
        Me.ToolBarButtonPrevYear.ImageIndex = 8
        Me.ToolBarButtonPrevYear.Text = "Prev Year"
        '
        'ToolBarButtonThisMonth
        '
        Me.ToolBarButtonThisMonth.ImageIndex = 9
        Me.ToolBarButtonThisMonth.Text = "This Month"
        '
        'ToolBarButtonNextYear
        '
        Me.ToolBarButtonNextYear.ImageIndex = 10
        Me.ToolBarButtonNextYear.Text = "Next Year"
        '
        'ToolBarButtonPrint
        '
        Me.ToolBarButtonPrint.ImageIndex = 11
        Me.ToolBarButtonPrint.Text = "Print"
        '
        'ToolBarButtonSortAsc
        '
        Me.ToolBarButtonSortAsc.ImageIndex = 12
        Me.ToolBarButtonSortAsc.Pushed = True
        Me.ToolBarButtonSortAsc.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonSortAsc.Text = "Sort Asc"
        Me.ToolBarButtonSortAsc.Visible = False
        '
        'ToolBarButtonSortDesc
        '
        Me.ToolBarButtonSortDesc.ImageIndex = 13
        Me.ToolBarButtonSortDesc.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.ToolBarButtonSortDesc.Text = "Sort Desc"
        Me.ToolBarButtonSortDesc.Visible = False
        '
        'ToolBarButtonFindFast
        '
        Me.ToolBarButtonFindFast.ImageIndex = 14
        Me.ToolBarButtonFindFast.Text = "Find Fast"
        Me.ToolBarButtonFindFast.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.monthTab)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(880, 419)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Rental Timeline/Plan."
        '
        'monthTab
        '
        Me.monthTab.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.monthTab.AllowDrop = True
        Me.monthTab.Controls.Add(Me.tabpageJanuary)
        Me.monthTab.Controls.Add(Me.tabpageFebruary)
        Me.monthTab.Controls.Add(Me.tabpageMarch)
        Me.monthTab.Controls.Add(Me.tabpageApril)
        Me.monthTab.Controls.Add(Me.tabpageMay)
        Me.monthTab.Controls.Add(Me.tabpageJune)
        Me.monthTab.Controls.Add(Me.tabpageJuly)
        Me.monthTab.Controls.Add(Me.tabpageAugust)
        Me.monthTab.Controls.Add(Me.tabpageSeptember)
        Me.monthTab.Controls.Add(Me.tabpageOctober)
        Me.monthTab.Controls.Add(Me.tabpageNovember)
        Me.monthTab.Controls.Add(Me.tabpageDecember)
        Me.monthTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.monthTab.ItemSize = New System.Drawing.Size(0, 18)
        Me.monthTab.Location = New System.Drawing.Point(0, 0)
        Me.monthTab.Name = "monthTab"
        Me.monthTab.SelectedIndex = 0
        Me.monthTab.Size = New System.Drawing.Size(880, 419)
        Me.monthTab.TabIndex = 1
        '
        'tabpageJanuary
        '
        Me.tabpageJanuary.BackColor = System.Drawing.SystemColors.Control
        Me.tabpageJanuary.Location = New System.Drawing.Point(4, 4)
        Me.tabpageJanuary.Name = "tabpageJanuary"
        Me.tabpageJanuary.Size = New System.Drawing.Size(872, 393)
        Me.tabpageJanuary.TabIndex = 12
        Me.tabpageJanuary.Text = "Jan"
        '
        'tabpageFebruary
        '
        Me.tabpageFebruary.Location = New System.Drawing.Point(4, 4)
        Me.tabpageFebruary.Name = "tabpageFebruary"
        Me.tabpageFebruary.Size = New System.Drawing.Size(872, 393)
        Me.tabpageFebruary.TabIndex = 1
        Me.tabpageFebruary.Text = "Feb"
        Me.tabpageFebruary.Visible = False
        '
        'tabpageMarch
        '
        Me.tabpageMarch.Location = New System.Drawing.Point(4, 4)
        Me.tabpageMarch.Name = "tabpageMarch"
        Me.tabpageMarch.Size = New System.Drawing.Size(872, 393)
        Me.tabpageMarch.TabIndex = 2
        Me.tabpageMarch.Text = "Mar"
        Me.tabpageMarch.Visible = False
        '
        'tabpageApril
        '
        Me.tabpageApril.Location = New System.Drawing.Point(4, 4)
        Me.tabpageApril.Name = "tabpageApril"
        Me.tabpageApril.Size = New System.Drawing.Size(872, 393)
        Me.tabpageApril.TabIndex = 3
        Me.tabpageApril.Text = "Apr"
        Me.tabpageApril.Visible = False
        '
        'tabpageMay
        '
        Me.tabpageMay.Location = New System.Drawing.Point(4, 4)
        Me.tabpageMay.Name = "tabpageMay"
        Me.tabpageMay.Size = New System.Drawing.Size(872, 393)
        Me.tabpageMay.TabIndex = 4
        Me.tabpageMay.Text = "May"
        Me.tabpageMay.Visible = False
        '
        'tabpageJune
        '
        Me.tabpageJune.Location = New System.Drawing.Point(4, 4)
        Me.tabpageJune.Name = "tabpageJune"
        Me.tabpageJune.Size = New System.Drawing.Size(872, 393)
        Me.tabpageJune.TabIndex = 5
        Me.tabpageJune.Text = "Jun"
        Me.tabpageJune.Visible = False
        '
        'tabpageJuly
        '
        Me.tabpageJuly.Location = New System.Drawing.Point(4, 4)
        Me.tabpageJuly.Name = "tabpageJuly"
        Me.tabpageJuly.Size = New System.Drawing.Size(872, 393)
        Me.tabpageJuly.TabIndex = 6
        Me.tabpageJuly.Text = "Jul"
        Me.tabpageJuly.Visible = False
        '
        'tabpageAugust
        '
        Me.tabpageAugust.Location = New System.Drawing.Point(4, 4)
        Me.tabpageAugust.Name = "tabpageAugust"
        Me.tabpageAugust.Size = New System.Drawing.Size(872, 393)
        Me.tabpageAugust.TabIndex = 7
        Me.tabpageAugust.Text = "Aug"
        Me.tabpageAugust.Visible = False
        '
        'tabpageSeptember
        '
        Me.tabpageSeptember.Location = New System.Drawing.Point(4, 4)
        Me.tabpageSeptember.Name = "tabpageSeptember"
        Me.tabpageSeptember.Size = New System.Drawing.Size(872, 393)
        Me.tabpageSeptember.TabIndex = 8
        Me.tabpageSeptember.Text = "Sep"
        Me.tabpageSeptember.Visible = False
        '
        'tabpageOctober
        '
        Me.tabpageOctober.Location = New System.Drawing.Point(4, 4)
        Me.tabpageOctober.Name = "tabpageOctober"
        Me.tabpageOctober.Size = New System.Drawing.Size(872, 393)
        Me.tabpageOctober.TabIndex = 9
        Me.tabpageOctober.Text = "Oct"
        Me.tabpageOctober.Visible = False
        '
        'tabpageNovember
        '
        Me.tabpageNovember.Location = New System.Drawing.Point(4, 4)
        Me.tabpageNovember.Name = "tabpageNovember"
        Me.tabpageNovember.Size = New System.Drawing.Size(872, 393)
        Me.tabpageNovember.TabIndex = 10
        Me.tabpageNovember.Text = "Nov"
        Me.tabpageNovember.Visible = False
        '
        'tabpageDecember
        '
        Me.tabpageDecember.Location = New System.Drawing.Point(4, 4)
        Me.tabpageDecember.Name = "tabpageDecember"
        Me.tabpageDecember.Size = New System.Drawing.Size(872, 393)
        Me.tabpageDecember.TabIndex = 11
        Me.tabpageDecember.Text = "Dec"
        Me.tabpageDecember.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel4)
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(880, 419)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Cars to be Delivered Today"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgTodayIssue)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 48)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(880, 371)
        Me.Panel4.TabIndex = 2
        '
        'dgTodayIssue
        '
        Me.dgTodayIssue.DataMember = ""
        Me.dgTodayIssue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTodayIssue.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTodayIssue.Location = New System.Drawing.Point(0, 0)
        Me.dgTodayIssue.Name = "dgTodayIssue"
        Me.dgTodayIssue.PreferredColumnWidth = 100
        Me.dgTodayIssue.ReadOnly = True
        Me.dgTodayIssue.Size = New System.Drawing.Size(880, 371)
        Me.dgTodayIssue.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnTodayIssue)
        Me.Panel1.Controls.Add(Me.txtTodayIssuedt)
        Me.Panel1.Controls.Add(Me.lblSelectDate1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(880, 48)
        Me.Panel1.TabIndex = 1
        '
        'btnTodayIssue
        '
        Me.btnTodayIssue.Location = New System.Drawing.Point(232, 16)
        Me.btnTodayIssue.Name = "btnTodayIssue"
        Me.btnTodayIssue.Size = New System.Drawing.Size(24, 24)
        Me.btnTodayIssue.TabIndex = 2
        Me.btnTodayIssue.Text = "..."
        '
        'txtTodayIssuedt
        '
        Me.txtTodayIssuedt.BackColor = System.Drawing.SystemColors.Window
        Me.txtTodayIssuedt.Location = New System.Drawing.Point(120, 16)
        Me.txtTodayIssuedt.Name = "txtTodayIssuedt"
        Me.txtTodayIssuedt.ReadOnly = True
        Me.txtTodayIssuedt.Size = New System.Drawing.Size(104, 20)
        Me.txtTodayIssuedt.TabIndex = 1
        Me.txtTodayIssuedt.Text = ""
        '
        'lblSelectDate1
        '
        Me.lblSelectDate1.Location = New System.Drawing.Point(8, 16)
        Me.lblSelectDate1.Name = "lblSelectDate1"
        Me.lblSelectDate1.Size = New System.Drawing.Size(96, 16)
        Me.lblSelectDate1.TabIndex = 0
        Me.lblSelectDate1.Text = "Select Date"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(880, 419)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Cars Returning Today"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgTodayReturn)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 48)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(880, 371)
        Me.Panel5.TabIndex = 2
        '
        'dgTodayReturn
        '
        Me.dgTodayReturn.DataMember = ""
        Me.dgTodayReturn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTodayReturn.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTodayReturn.Location = New System.Drawing.Point(0, 0)
        Me.dgTodayReturn.Name = "dgTodayReturn"
        Me.dgTodayReturn.PreferredColumnWidth = 100
        Me.dgTodayReturn.ReadOnly = True
        Me.dgTodayReturn.Size = New System.Drawing.Size(880, 371)
        Me.dgTodayReturn.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnTodayReturn)
        Me.Panel2.Controls.Add(Me.txtTodayReturnDt)
        Me.Panel2.Controls.Add(Me.lblSelectDate2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(880, 48)
        Me.Panel2.TabIndex = 1
        '
        'btnTodayReturn
        '
        Me.btnTodayReturn.Location = New System.Drawing.Point(232, 16)
        Me.btnTodayReturn.Name = "btnTodayReturn"
        Me.btnTodayReturn.Size = New System.Drawing.Size(24, 24)
        Me.btnTodayReturn.TabIndex = 2
        Me.btnTodayReturn.Text = "..."
        '
        'txtTodayReturnDt
        '
        Me.txtTodayReturnDt.BackColor = System.Drawing.SystemColors.Window
        Me.txtTodayReturnDt.Location = New System.Drawing.Point(120, 16)
        Me.txtTodayReturnDt.Name = "txtTodayReturnDt"
        Me.txtTodayReturnDt.ReadOnly = True
        Me.txtTodayReturnDt.Size = New System.Drawing.Size(104, 20)
        Me.txtTodayReturnDt.TabIndex = 1
        Me.txtTodayReturnDt.Text = ""
        '
        'lblSelectDate2
        '
        Me.lblSelectDate2.Location = New System.Drawing.Point(8, 16)
        Me.lblSelectDate2.Name = "lblSelectDate2"
        Me.lblSelectDate2.Size = New System.Drawing.Size(96, 16)
        Me.lblSelectDate2.TabIndex = 0
        Me.lblSelectDate2.Text = "Select Date"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel6)
        Me.TabPage4.Controls.Add(Me.Panel3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(880, 419)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Cars Rented Out"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.dgRentOut)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(880, 371)
        Me.Panel6.TabIndex = 2
        '
        'dgRentOut
        '
        Me.dgRentOut.DataMember = ""
        Me.dgRentOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRentOut.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgRentOut.Location = New System.Drawing.Point(0, 0)
        Me.dgRentOut.Name = "dgRentOut"
        Me.dgRentOut.PreferredColumnWidth = 100
        Me.dgRentOut.ReadOnly = True
        Me.dgRentOut.Size = New System.Drawing.Size(880, 371)
        Me.dgRentOut.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cbShowAll)
        Me.Panel3.Controls.Add(Me.btnRentOutEnDt)
        Me.Panel3.Controls.Add(Me.txtRentOutEnDt)
        Me.Panel3.Controls.Add(Me.lblTodate)
        Me.Panel3.Controls.Add(Me.btnRentOutStart)
        Me.Panel3.Controls.Add(Me.txtRentOutStart)
        Me.Panel3.Controls.Add(Me.lblFromDate)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(880, 48)
        Me.Panel3.TabIndex = 1
        '
        'cbShowAll
        '
        Me.cbShowAll.Location = New System.Drawing.Point(520, 16)
        Me.cbShowAll.Name = "cbShowAll"
        Me.cbShowAll.Size = New System.Drawing.Size(120, 24)
        Me.cbShowAll.TabIndex = 6
        Me.cbShowAll.Text = "Show All Rentals"
        '
        'btnRentOutEnDt
        '
        Me.btnRentOutEnDt.Location = New System.Drawing.Point(448, 16)
        Me.btnRentOutEnDt.Name = "btnRentOutEnDt"
        Me.btnRentOutEnDt.Size = New System.Drawing.Size(24, 24)
        Me.btnRentOutEnDt.TabIndex = 5
        Me.btnRentOutEnDt.Text = "..."
        '
        'txtRentOutEnDt
        '
        Me.txtRentOutEnDt.BackColor = System.Drawing.SystemColors.Window
        Me.txtRentOutEnDt.ForeColor = System.Drawing.Color.Black
        Me.txtRentOutEnDt.Location = New System.Drawing.Point(336, 16)
        Me.txtRentOutEnDt.Name = "txtRentOutEnDt"
        Me.txtRentOutEnDt.ReadOnly = True
        Me.txtRentOutEnDt.Size = New System.Drawing.Size(104, 20)
        Me.txtRentOutEnDt.TabIndex = 4
        Me.txtRentOutEnDt.Text = ""
        '
        'lblTodate
        '
        Me.lblTodate.Location = New System.Drawing.Point(256, 16)
        Me.lblTodate.Name = "lblTodate"
        Me.lblTodate.Size = New System.Drawing.Size(72, 16)
        Me.lblTodate.TabIndex = 3
        Me.lblTodate.Text = "To Date"
        '
        'btnRentOutStart
        '
        Me.btnRentOutStart.Location = New System.Drawing.Point(200, 16)
        Me.btnRentOutStart.Name = "btnRentOutStart"
        Me.btnRentOutStart.Size = New System.Drawing.Size(24, 24)
        Me.btnRentOutStart.TabIndex = 2
        Me.btnRentOutStart.Text = "..."
        '
        'txtRentOutStart
        '
        Me.txtRentOutStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtRentOutStart.ForeColor = System.Drawing.Color.Black
        Me.txtRentOutStart.Location = New System.Drawing.Point(88, 16)
        Me.txtRentOutStart.Name = "txtRentOutStart"
        Me.txtRentOutStart.ReadOnly = True
        Me.txtRentOutStart.Size = New System.Drawing.Size(104, 20)
        Me.txtRentOutStart.TabIndex = 1
        Me.txtRentOutStart.Text = ""
        '
        'lblFromDate
        '
        Me.lblFromDate.Location = New System.Drawing.Point(8, 16)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(80, 16)
        Me.lblFromDate.TabIndex = 0
        Me.lblFromDate.Text = "From Date"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgExitPreBook)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(880, 419)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Existing Pre-Booking for Next 30 Days"
        '
        'dgExitPreBook
        '
        Me.dgExitPreBook.DataMember = ""
        Me.dgExitPreBook.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgExitPreBook.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgExitPreBook.Location = New System.Drawing.Point(0, 0)
        Me.dgExitPreBook.Name = "dgExitPreBook"
        Me.dgExitPreBook.PreferredColumnWidth = 100
        Me.dgExitPreBook.ReadOnly = True
        Me.dgExitPreBook.Size = New System.Drawing.Size(880, 419)
        Me.dgExitPreBook.TabIndex = 0
        '
        'reportsTab
        '
        Me.reportsTab.Controls.Add(Me.TabPage1)
        Me.reportsTab.Controls.Add(Me.TabPage2)
        Me.reportsTab.Controls.Add(Me.TabPage3)
        Me.reportsTab.Controls.Add(Me.TabPage4)
        Me.reportsTab.Controls.Add(Me.TabPage5)
        Me.reportsTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.reportsTab.ItemSize = New System.Drawing.Size(68, 18)
        Me.reportsTab.Location = New System.Drawing.Point(0, 46)
        Me.reportsTab.Name = "reportsTab"
        Me.reportsTab.SelectedIndex = 0
        Me.reportsTab.Size = New System.Drawing.Size(888, 445)
        Me.reportsTab.TabIndex = 3
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = -1
        Me.MenuItem2.Text = ""
        '
        'Popup
        '
        Me.Popup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.popNewRes, Me.popEditRes, Me.popCutRes, Me.popCopyRes, Me.popPasteRes, Me.popDeleteRes, Me.popReceiveVeh})
        '
        'popNewRes
        '
        Me.popNewRes.Index = 0
        Me.popNewRes.Text = "New Booking"
        '
        'popEditRes
        '
        Me.popEditRes.Index = 1
        Me.popEditRes.Text = "Edit Booking"
        '
        'popCutRes
        '
        Me.popCutRes.Index = 2
        Me.popCutRes.Text = "Cut Booking"
        '
        'popCopyRes
        '
        Me.popCopyRes.Index = 3
        Me.popCopyRes.Text = "Copy Booking"
        Me.popCopyRes.Visible = False
        '
        'popPasteRes
        '
        Me.popPasteRes.Index = 4
        Me.popPasteRes.Text = "Paste Booking"
        '
        'popDeleteRes
        '
        Me.popDeleteRes.Index = 5
        Me.popDeleteRes.Text = "Delete Booking"
        '
        'popReceiveVeh
        '
        Me.popReceiveVeh.Index = 6
        Me.popReceiveVeh.Text = "Receive Vehicle"
        Me.popReceiveVeh.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(888, 513)
        Me.Controls.Add(Me.reportsTab)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Rental Management Software"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Sp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sp2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.monthTab.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgTodayIssue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.dgTodayReturn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.dgRentOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgExitPreBook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.reportsTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
