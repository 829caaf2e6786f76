' Holds the fields and controls for a form subclass that issues a vehicle. Plain String fields
' buffer values for a report and for booking, payment and partner data, next to Double, Char and
' Integer working values, a connection object and a DataSet. The constructor builds the designer
' controls, and Dispose releases the components container before the base Form cleans up. The
' Friend WithEvents controls can be wired to handlers with Handles clauses and read from anywhere
' in the assembly.
Imports System.Windows.Forms
Imports Object_payment
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient

Partial Public Class dialogIssueVehicle
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it work before it is
    ''' assigned.
    ''' </summary>
    Dim path As String = ""
    Dim strOrder As String    'For strustring SELECTqueries
    Dim sqlqry As String     'For SQL INSERTqueries
    ''' <summary>
    ''' Stays Nothing until a report object is assigned, so any use before then raises a
    ''' NullReferenceException.
    ''' </summary>
    Private rpt As CRSample    'Report Load variable
    ' RPT Variables

    'Delivery Form
    Private rpheading As String
    ''' <summary>
    ''' None of these report fields has an initializer, so each starts as Nothing rather than "". VB
    ''' string concatenation treats Nothing as empty, but calling a String method such as Trim on
    ''' one that was never set throws.
    ''' </summary>
    Private rpclass1 As String
    Private rpnumber1 As String
    Private rpclass2 As String
    Private rpnumber2 As String
    Private rprenter As String
    Private rpaddress As String
    Private rppassport As String
    Private rplicence As String
    Private rplocaladdress As String
    Private rpcompname As String
    Private rpactivity As String
    Private rptext1 As String
    Private rptext2 As String
    Private rptext3 As String
    Private rptext4 As String
    Private rpaddriver As String
    Private rplicence2 As String
    Private rpvehicleno As String
    Private rpvehicletype As String
    Private rpdateout As String
    Private rpreturndate As String
    Private rpplace_time As String
    Private rpinsurance As String
    Private rptotal As String
    Private rptotalcharge As String
    Private rplessdeposit As String
    Private rpreturn1 As String
    Private rpdamage As String
    Private rpsignature As String
    Private rpdeliverer As String
    Private rpvehicleno2 As String
    Private rpvehicletype2 As String
    Private rpdateout2 As String
    Private rpreturndate2 As String
    Private rpplace_time2 As String
    Private rpagreed As String
    Private rpagreed2 As String
    Private rpinsurance2 As String
    Private rptotal2 As String
    Private rptotalcharge2 As String
    Private rplessdeposit2 As String
    Private rpreturn2 As String
    Private rpdamage2 As String
    Private rpgrandtotal2 As String
    Private rpsignature2 As String
    Private rpdeliverer2 As String
    Private rpgrandtotal As String

    ''' <summary>
    ''' Like the report fields above, these description, note and agreement strings start as
    ''' Nothing.
    ''' </summary>
    Private rpdescription1_1 As String
    Private rpdescription1_2 As String
    Private rpdescription2_1 As String
    Private rpdescription2_2 As String
    Private rpdescription3_1 As String
    Private rpdescription3_2 As String
    Private rpnote As String
    Private rpagreement1 As String
    Private rpagreement2 As String

    ''' <summary>
    ''' These also start as Nothing, which differs from the str-prefixed fields below that default
    ''' to "".
    ''' </summary>
    Private rptext8 As String
    Private rptext11 As String
    Private rpvat As String
    Private rptax As String

    Private rptDemo As String
    Private rptDemoDetails As String

    'Declaring Member variables
    Private strBusinessID As String = "CRM001"
    ''' <summary>
    ''' Public with an empty default, so code outside the form can set it and unset checks can
    ''' compare it to "".
    ''' </summary>
    Public strContId As String = ""

    'Common Member vairables
    Dim strCustID As String = ""    'Variable bc Partner Text update ID
    ''' <summary>
    ''' Each of these customer and booking buffers starts as "", so comparisons and concatenation
    ''' give defined results before any data is loaded.
    ''' </summary>
    Dim strCustName As String = ""
    Dim strCustPhone As String = ""
    Dim strPreBookID As String = ""

    'To store data retrieved from txtboxes or other
    Dim strCarNumPlate As String = ""
    Dim strDepType As String = ""
    Dim strDep As String = ""
    Dim strStart As String = ""
    Dim strEnd As String = ""
    Dim strdlvPlace As String = ""
    Dim strReturn2 As String = ""
    Dim strdlvTime As String = ""
    Dim strTax As String = ""
    Dim strLTax As String = ""
    Dim strTotal As String = ""
    Dim strPriceInc As String = ""
    Dim strDue As String = ""
    Dim strCarType As String = ""
    Dim strNumPlate As String = ""
    Dim strAgPrice As String = ""
    Dim strIns As String = ""
    Dim strDeposit As String = ""
    Dim strPartnrID As String = ""
    Dim strPartnrIDtemp As String = ""
    Dim strPartnrName As String = ""
    
    'Creating data object and connection object
    Dim objCon As connect
    ''' <summary>
    ''' The connection and DataSet have no initializer and stay Nothing until they are assigned.
    ''' </summary>
    Dim ds As DataSet

    
    'Local Members
    Dim dblTax, dblLTax As Double

    ''' <summary>
    ''' With no initializer these card amounts start at 0.0. The Char fields below start as Chr(0)
    ''' and the Integer as 0.
    ''' </summary>
    Dim dblVisa, dblAmex, dblMast As Double
    Dim chClass, chOldClass As Char
    Dim intStart As Integer

    ''' <summary>
    ''' Both partner values start at 0.0, so a commission computed before the rate is set comes out
    ''' as zero.
    ''' </summary>
    Dim dblPrtnrCommisn As Double = 0.0 'Variable set to increment the expense
    Dim dblPrtnrCommisnRate As Double = 0.0

    ''' <summary>
    ''' Typed As Object, so it can hold the marker string "new" or a value of another type later.
    ''' Comparisons against it are then resolved at run time.
    ''' </summary>
    Public currentCustomer As Object = "new"    's to find the customer's address
    ''' <summary>
    ''' Starts at 1 rather than 0.
    ''' </summary>
    Dim intRowCount As Integer = 1 'Variable for setting the id of payments table
    ''' <summary>
    ''' Public with the default "update", so a caller can switch the mode before the form is shown.
    ''' </summary>
    Public currentOperation As String = "update"    'Performed using Partner text
    ''' <summary>
    ''' Starts False and has to be set explicitly for a change to register.
    ''' </summary>
    Dim amountIsChanged As Boolean = False
    Dim dblPayment As Double = 0.0  'Payment from Customer
    ''' <summary>
    ''' Unlike dblPayment above it has no initializer, but as a Double it still starts at 0.
    ''' </summary>
    Dim dblDue As Double  'Payment from Customer

    ''' <summary>
    ''' Both hold Doubles that default to 0 until a price is stored in them for later comparison.
    ''' </summary>
    Dim oldAgPrice As Double    'to compare and update new price
    Dim oldIncPrice As Double
    ''' <summary>
    ''' These three start at 0 and are separate from dblDue and strDue.
    ''' </summary>
    Dim total2 As Double = 0
    Dim deposit2 As Double = 0
    Dim due2 As Double = 0

    'Data Members to Notes
    Dim CreditCardCommission As String = "Credit Card Commission"
    ''' <summary>
    ''' These fixed label strings are declared with Dim but never change in the shown code, so each
    ''' keeps its initial text.
    ''' </summary>
    Dim other As String = "Others"

    Dim strNoteVisa As String = "VISA Commission"
    Dim strNoteAmex As String = "AMEX Commission"
    Dim strNoteMaster As String = "MASTER Commission"
    Dim strNoteCustomer As String = "Customer"
    Dim strNoteExpense As String = "Expense"
    Dim strNoteCar As String = "Car"
    ''' <summary>
    ''' Holds the fixed text "Refund..." and is not itself a control.
    ''' </summary>
    Dim strbtnPayment As String = "Refund..."

    Dim strprtCommission As String = "Partner's Commission"

    ''' <summary>
    ''' Declared without a size, so the array is Nothing until it is assigned or ReDim'd, and
    ''' indexing it first throws.
    ''' </summary>
    Dim messages() As String

    ''' <summary>
    ''' Dispose releases this container. It stays Nothing unless something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' MyBase.New runs first so the base Form exists before InitializeComponent creates and
    ''' attaches the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Overrides the base Form's Dispose(Boolean). The disposing flag is True on an explicit
    ''' Dispose call and False on the finalizer path.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so the components are released only on an explicit dispose and
        ' only when the container was created. On the finalizer path managed objects are left
        ' alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the Form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "GroupBox Customer details Data Members"

    ''' <summary>
    ''' WithEvents lets handler methods attach to each control's events through Handles clauses.
    ''' Friend makes the controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnCustDetails As System.Windows.Forms.Button
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRevert As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents gboxPayments As System.Windows.Forms.GroupBox
    Friend WithEvents txtDeposit As System.Windows.Forms.TextBox
    Friend WithEvents txtAgPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtLoclTax As System.Windows.Forms.TextBox
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents txtIns As System.Windows.Forms.TextBox
    Friend WithEvents btnPayment As System.Windows.Forms.Button
    Friend WithEvents txtDue As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents gboxBook_Dtl As System.Windows.Forms.GroupBox
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDlvPlace As System.Windows.Forms.TextBox
    Friend WithEvents btnDtReturn As System.Windows.Forms.Button
    Friend WithEvents btnDtStart As System.Windows.Forms.Button
    Friend WithEvents txtReturn As System.Windows.Forms.TextBox
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents gboxCust As System.Windows.Forms.GroupBox
    Friend WithEvents lblCid As System.Windows.Forms.Label
    Friend WithEvents lblInsurance As System.Windows.Forms.Label
    Friend WithEvents lblLocalTax As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents lblAgPrice As System.Windows.Forms.Label
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents lblDueAmt As System.Windows.Forms.Label
    Friend WithEvents lblBNo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The class, car type, number plate and partner combo boxes are declared the same way.
    ''' </summary>
    Friend WithEvents cboxClass As System.Windows.Forms.ComboBox
    Friend WithEvents txtReturn2 As System.Windows.Forms.TextBox
    Friend WithEvents lblReturn As System.Windows.Forms.Label
    Friend WithEvents lbldeposit1 As System.Windows.Forms.Label
    Friend WithEvents lblRenterName As System.Windows.Forms.Label
    Friend WithEvents lblPartner As System.Windows.Forms.Label
    Friend WithEvents lblAgPriceInc As System.Windows.Forms.Label
    Friend WithEvents lblLoad As System.Windows.Forms.Label
    Friend WithEvents lblCarNumPlate As System.Windows.Forms.Label
    Friend WithEvents lblPrtComsn As System.Windows.Forms.Label
    Friend WithEvents lblDlvTime As System.Windows.Forms.Label
    Friend WithEvents lblDlvPlace As System.Windows.Forms.Label
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents lblEndDt As System.Windows.Forms.Label
    Friend WithEvents lblCar As System.Windows.Forms.Label
    Friend WithEvents txtPriceInc As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDt As System.Windows.Forms.Label
    Friend WithEvents lblConId As System.Windows.Forms.Label
    Friend WithEvents cboxPartner As System.Windows.Forms.ComboBox
    Friend WithEvents btnCustomer As System.Windows.Forms.Button
    Friend WithEvents cboxCarType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents cboxNumPlate As System.Windows.Forms.ComboBox
    Friend WithEvents btnPreBooking As System.Windows.Forms.Button
#End Region

End Class
