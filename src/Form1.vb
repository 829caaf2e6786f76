' Declares the program's main window and its entry point. Main runs on a single-threaded apartment
' thread, creates one Form1 and hands it to Application.Run, which processes window messages until
' that form closes. VB runs the field initializers right after MyBase.New and before the rest of
' the constructor. So preset values such as the 2001-slot string arrays, the eager DataSet and the
' bold font exist before InitializeComponent is called. Plain fields hold per-instance state for
' layout, mouse dragging and report text. WithEvents fields hold menus, tabs, grids and toolbar
' buttons so handlers can bind through Handles clauses.
Imports TDCLib
Imports System
Imports System.Web.Services.Protocols
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set once per instance from a fixed literal. Nothing in the constructor or Dispose changes
    ''' it.
    ''' </summary>
    Dim strBusinessID As String = "CRM001"
    Dim year As Integer
    Dim month As Integer
    Dim day As Integer
    ''' <summary>
    ''' Starts at 2 rather than the Integer default of 0. Code reading it before any assignment sees
    ''' 2.
    ''' </summary>
    Dim temp As Integer = 2
    ''' <summary>
    ''' Boolean fields default to False, so this starts False like the explicitly initialised cusr
    ''' and flg below it.
    ''' </summary>
    Dim _mousedown As Boolean
    Dim p As Integer
    Dim q As Integer
    Dim spltwidth As Integer
    ''' <summary>
    ''' Explicit False matches the default Boolean value. The initializer changes nothing at run
    ''' time.
    ''' </summary>
    Dim cusr As Boolean = False
    Dim btntop As Integer

    Dim btnleft As Integer
    Dim flg As Boolean = False
    ''' <summary>
    ''' VB array bounds are inclusive, so arr(2000) has 2001 slots, indices 0 through 2000. Every
    ''' slot starts as Nothing, not as an empty string.
    ''' </summary>
    Dim arr(2000) As String
    ''' <summary>
    ''' Same 2001-slot size as arr, indices 0 to 2000. Paired loops over both arrays with one index
    ''' stay in range up to 2000.
    ''' </summary>
    Dim arrid(2000) As String
    ''' <summary>
    ''' Left as Nothing until assigned. Reading Tables on it before assignment raises
    ''' NullReferenceException.
    ''' </summary>
    Dim dsCar As DataSet
    ''' <summary>
    ''' Unlike dsCar, dsCont and ds, this DataSet is created during construction. It holds no tables
    ''' until some are added.
    ''' </summary>
    Dim _dsTemp As DataSet = New DataSet
    Dim dsCont As DataSet
    Dim objCon As connect
    Dim ds As DataSet
    ''' <summary>
    ''' Starts at 2, matching intLeftPad. Both give a two-pixel initial offset.
    ''' </summary>
    Private topStart As Integer = 2
    Private lblCar As Label
    Private lblBooking As Label
    ''' <summary>
    ''' A 9-point bold font built once per form instance from a named family. If that family is
    ''' absent, GDI+ substitutes another font rather than failing.
    ''' </summary>
    Private fnt As New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
    Private grd As Grid
    ''' <summary>
    ''' Starts at 25. Code reading it before reassignment gets that value.
    ''' </summary>
    Private intSize As Integer = 25
    Private mouseIsDown As Boolean = False
    Private intTopPad As Integer
    Private intLeftPad As Integer = 2
    ''' <summary>
    ''' Starts at 200, eight times intSize's initial 25.
    ''' </summary>
    Private intCarWidth As Integer = 200
    Private _x As Integer
    Private _y As Integer
    Private strMove As String = ""
    ''' <summary>
    ''' Chr(0) is the character with code 0. Any comparison against a printable letter is false
    ''' until a real character is stored.
    ''' </summary>
    Private chrMoveDir As Char = Chr(0)
    ''' <summary>
    ''' Both displacement fields start at 0. A reading taken before any move sees no offset.
    ''' </summary>
    Private intDisplacement_X As Integer = 0
    Private intDisplacement_Y As Integer = 0
    Private intChangeInWidth As Integer = 0
    Private intLossInWidth As Integer = 0
    Private intBookWidth As Integer
    Private intBook_X As Integer
    Private intBook_Y As Integer
    Private clrbackColor As Color
    Private clrForeColor As Color
    ''' <summary>
    ''' The initial value is the four-letter text "nothing", not the Nothing reference. An Is
    ''' Nothing test on it is False. A comparison with Nothing, which VB treats as the empty string
    ''' for String, is also False.
    ''' </summary>
    Private bookingStatus As String = "nothing"
    Private selectedBooking As Label
    Private gridLabel As Label
    ''' <summary>
    ''' Holds the literal "ASC" at start. A comparison against "DESC" is false until the field is
    ''' reassigned.
    ''' </summary>
    Private strSort As String = "ASC"
    Private tempLabel As Label
    Private tempClr As Color
    ''' <summary>
    ''' plannerTop and plannerLeft both start at 0. Reading them before assignment gives the origin
    ''' point.
    ''' </summary>
    Private plannerTop As Integer = 0
    
    Private plannerLeft As Integer = 0
    Dim path As String
    Dim bname As String
    Dim email As String
    Dim addrs As String
    Dim phone As String
    Dim fax As String
    ''' <summary>
    ''' Explicit False, same as the Boolean default.
    ''' </summary>
    Dim comma As Boolean = False
    Dim RepView As frmReportViewer
    Dim ToolBarButtons As String()
    'Variables used for SAVING REPORT
    Dim strprtCommission As String = "Partner's Commission"
    Dim messages As String()
    Dim strTypeofCar As String = "Type of Car"
    ''' <summary>
    ''' Typed as CRSample and left as Nothing until an instance is assigned.
    ''' </summary>
    Dim rpt As CRSample
    Dim rpheading As String
    Dim rpclass1 As String
    Dim rpnumber1 As String
    Dim rpclass2 As String
    Dim rpnumber2 As String
    Dim rprenter As String
    Dim rpaddress As String
    Dim rppassport As String
    Dim rplicence As String
    Dim rplocaladdress As String
    Dim rpcompname As String
    Dim rpactivity As String
    Dim rptext1 As String
    Dim rptext2 As String
    Dim rptext3 As String
    Dim rptext4 As String
    Dim rpaddriver As String
    Dim rplicence2 As String
    Dim rpvehicleno As String
    Dim rpvehicletype As String
    Dim rpdateout As String
    Dim rpreturndate As String
    Dim rpplace_time As String
    Dim rpinsurance As String
    Dim rptotal As String
    Dim rptotalcharge As String
    Dim rplessdeposit As String
    Dim rpreturn1 As String
    Dim rpdamage As String
    Dim rpsignature As String
    Dim rpdeliverer As String
    Dim rpvehicleno2 As String
    Dim rpvehicletype2 As String
    Dim rpdateout2 As String
    Dim rpreturndate2 As String
    Dim rpplace_time2 As String
    Dim rpagreed As String
    Dim rpagreed2 As String
    Dim rpinsurance2 As String
    Dim rptotal2 As String
    Dim rptotalcharge2 As String
    Dim rplessdeposit2 As String
    Dim rpreturn2 As String
    Dim rpdamage2 As String
    Dim rpgrandtotal2 As String
    Dim rpsignature2 As String
    Dim rpdeliverer2 As String
    Dim rpgrandtotal As String
    Dim rpdescription1_1 As String
    Dim rpdescription1_2 As String
    Dim rpdescription2_1 As String
    Dim rpdescription2_2 As String
    Dim rpdescription3_1 As String
    Dim rpdescription3_2 As String
    Dim rpnote As String
    Dim rpagreement1 As String
    Dim rpagreement2 As String
    Dim rptext8 As String
    Dim rptext11 As String
    Dim rpvat As String
    Dim rptax As String
    Dim rptDemo As String
    Dim rptDemoDetails As String
    ''' <summary>
    ''' Char defaults to Chr(0), like chrMoveDir, until a value is stored.
    ''' </summary>
    Dim chClass As Char
    Dim strBookingNumber As String
    Dim strClassID As String
    ''' <summary>
    ''' Left as Nothing until a DataSet is assigned, like dsCar and ds.
    ''' </summary>
    Dim dsReport As DataSet

    ''' <summary>
    ''' Windows Forms needs the UI thread in a single-threaded COM apartment. Without this
    ''' attribute, clipboard and OLE drag-and-drop calls throw ThreadStateException.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Blocks until the form passed here closes. Main then returns and the process can end.
        Application.Run(New Form1())
    End Sub
    
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers run right after MyBase.New, so all preset field values are in place
    ''' before InitializeComponent.
    ''' </summary>
    Public Sub New()
        ' The base Form constructor must come first. VB requires MyBase.New as the first statement
        ' of a constructor.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. On the finalizer path (False),
        ' other managed objects may already be finalized and must not be touched.
        If disposing Then
            ' The components container can be Nothing. Calling Dispose on it unguarded would throw
            ' NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whether disposing is True or False, so the base form always releases its window
        ' handle.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach with Handles clauses. Assigning a new object to the field
    ''' moves those handlers to it automatically.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Status bar panels are separate objects from StatusBar1, and each must be added to its Panels
    ''' collection to appear.
    ''' </summary>
    Friend WithEvents Sp1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tabpageFebruary As System.Windows.Forms.TabPage
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents tabpageMarch As System.Windows.Forms.TabPage
    Friend WithEvents YearMenu As System.Windows.Forms.MenuItem
    Friend WithEvents tabpageApril As System.Windows.Forms.TabPage
    Friend WithEvents ReportMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    Friend WithEvents reportsTab As System.Windows.Forms.TabControl
    Friend WithEvents tabpageMay As System.Windows.Forms.TabPage
    Friend WithEvents tabpageJune As System.Windows.Forms.TabPage
    Friend WithEvents tabpageJuly As System.Windows.Forms.TabPage
    Friend WithEvents tabpageAugust As System.Windows.Forms.TabPage
    Friend WithEvents tabpageSeptember As System.Windows.Forms.TabPage
    Friend WithEvents tabpageOctober As System.Windows.Forms.TabPage
    Friend WithEvents tabpageNovember As System.Windows.Forms.TabPage
    Friend WithEvents tabpageDecember As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A tab control whose pages are the month-named TabPage fields. TabPages order, not field
    ''' order, decides the order on screen.
    ''' </summary>
    Friend WithEvents monthTab As System.Windows.Forms.TabControl
    Friend WithEvents tabpageJanuary As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents miReceiveVehicle As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The DataGrid fields display whatever DataSource they are bound to. Until bound, each shows
    ''' an empty grid.
    ''' </summary>
    Friend WithEvents dgTodayIssue As System.Windows.Forms.DataGrid
    Friend WithEvents btnTodayIssue As System.Windows.Forms.Button
    Friend WithEvents txtTodayIssuedt As System.Windows.Forms.TextBox
    Friend WithEvents dgTodayReturn As System.Windows.Forms.DataGrid
    Friend WithEvents btnTodayReturn As System.Windows.Forms.Button
    Friend WithEvents txtTodayReturnDt As System.Windows.Forms.TextBox
    Friend WithEvents dgRentOut As System.Windows.Forms.DataGrid
    Friend WithEvents cbShowAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnRentOutEnDt As System.Windows.Forms.Button
    Friend WithEvents txtRentOutEnDt As System.Windows.Forms.TextBox
    Friend WithEvents btnRentOutStart As System.Windows.Forms.Button
    ''' <summary>
    ''' Toolbar buttons raise events through ToolBar1.ButtonClick, not on their own. Handlers must
    ''' test which button arrived.
    ''' </summary>
    Friend WithEvents ToolBarButtonCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtRentOutStart As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButtonPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents dgExitPreBook As System.Windows.Forms.DataGrid
    ''' <summary>
    ''' One ToolTip component can serve many controls through SetToolTip. It does not need one
    ''' instance per control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A ContextMenu shows only when assigned to a control's ContextMenu property or opened with
    ''' Show.
    ''' </summary>
    Friend WithEvents Popup As System.Windows.Forms.ContextMenu
    Friend WithEvents popNewRes As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPrevYear As System.Windows.Forms.ToolBarButton
    Friend WithEvents popCutRes As System.Windows.Forms.MenuItem
    Friend WithEvents popDeleteRes As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonThisMonth As System.Windows.Forms.ToolBarButton
    Friend WithEvents popEditRes As System.Windows.Forms.MenuItem
    Friend WithEvents miEditReservation As System.Windows.Forms.MenuItem
    Friend WithEvents popCopyRes As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonNextYear As System.Windows.Forms.ToolBarButton
    Friend WithEvents popPasteRes As System.Windows.Forms.MenuItem
    Friend WithEvents popReceiveVeh As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents AdminMenu As System.Windows.Forms.MenuItem
    Friend WithEvents sp2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolBarButtonNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonSortAsc As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonSortDesc As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButtonFindFast As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ToolBarButtonInvoice As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents ToolBarButtonUnlock As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents miCutReservation As System.Windows.Forms.MenuItem
    Friend WithEvents miPasteReservation As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintDocument raises PrintPage for each page. Printing stops once HasMorePages is left
    ''' False.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents miDeleteReservation As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButtonCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents miExpense As System.Windows.Forms.MenuItem
    Friend WithEvents miTodayIssue As System.Windows.Forms.MenuItem
    Friend WithEvents miConfiguration As System.Windows.Forms.MenuItem
    Friend WithEvents miRentedOut As System.Windows.Forms.MenuItem
    Friend WithEvents miToday_Return As System.Windows.Forms.MenuItem
    Friend WithEvents miIncome_perCar As System.Windows.Forms.MenuItem
    Friend WithEvents miVehicle As System.Windows.Forms.MenuItem
    Friend WithEvents miAnualIncome_Expense As System.Windows.Forms.MenuItem
    Friend WithEvents miBookingExist As System.Windows.Forms.MenuItem
    Friend WithEvents miPartner As System.Windows.Forms.MenuItem
    Friend WithEvents miDailyStats As System.Windows.Forms.MenuItem
    Friend WithEvents miBookingsList As System.Windows.Forms.MenuItem
    Friend WithEvents miIncomeClass As System.Windows.Forms.MenuItem
    Friend WithEvents miTransactions As System.Windows.Forms.MenuItem
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents lblTodate As System.Windows.Forms.Label
    Friend WithEvents lblSelectDate2 As System.Windows.Forms.Label
    Friend WithEvents lblSelectDate1 As System.Windows.Forms.Label
    Friend WithEvents miAbout As System.Windows.Forms.MenuItem
    Friend WithEvents miDailyExpense As System.Windows.Forms.MenuItem
    Friend WithEvents miDailyIncome As System.Windows.Forms.MenuItem
    Friend WithEvents miPurge As System.Windows.Forms.MenuItem
    Friend WithEvents miCardPayments As System.Windows.Forms.MenuItem
    Friend WithEvents miHelp As System.Windows.Forms.MenuItem
    Friend WithEvents miPartnerCommission As System.Windows.Forms.MenuItem
    Friend WithEvents miToggleStatusBar As System.Windows.Forms.MenuItem
    Friend WithEvents miIssueVehicle As System.Windows.Forms.MenuItem
    Friend WithEvents miToggleToolBar As System.Windows.Forms.MenuItem
    Friend WithEvents miCurrentMonth As System.Windows.Forms.MenuItem
    Friend WithEvents miPrevYear As System.Windows.Forms.MenuItem
    Friend WithEvents miNewReservation As System.Windows.Forms.MenuItem
    Friend WithEvents miEditCustomer As System.Windows.Forms.MenuItem
    Friend WithEvents miNextYear As System.Windows.Forms.MenuItem
    Friend WithEvents miExit As System.Windows.Forms.MenuItem
#End Region
End Class
