' Builds a Crystal report of non-cash payments joined to expense records for a chosen date range,
' then previews or prints it. On load, the form takes its captions from a resources file, sets
' both dates to yesterday and builds the database path from the executable's folder. Preview and
' Print both call bindReport first. bindReport queries the payment/expense join and the business
' header row through connect, creates a new CRCardPayments, and sets its table locations,
' parameters, data source, record filter and sort. The two date text boxes feed both the heading
' and the filter, so they must hold dates that CDate can parse.
Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Public Class rptCardPayments
    ''' <summary>
    ''' Set in Load and read by bindReport for both report tables, so Load must run before any
    ''' Preview or Print.
    ''' </summary>
    Private path As String = ""
    Private ds As DataSet ''defines a dataset
    Private objCon As connect '

    Private strOrder As String
    Private sqlqry As String

    ''' <summary>
    ''' Replaced by a new report on each bindReport call; Print closes and disposes it, while
    ''' Preview hands it to the viewer form.
    ''' </summary>
    Private rpt As CRCardPayments

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnstDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStDate.Click
        Dim cal As New CalendarClass
        cal.setdate()
        txtStDate.Text = cal.getdate()
    End Sub

    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndate.Click
        Dim cal As New CalendarClass
        cal.setdate()
        txtEnDate.Text = cal.getdate()

    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindReport()

        Dim rptView As New frmReportViewer '' Dimension variable for the frmReportViewer form. 
        ' If the form's caption is "Card Payments", the viewer title becomes "Rental Management -
        ' Card Payments Report".
        rptView.Text = "Rental Management" & " - " & Me.Text & " Report"
        rptView.crv.ReportSource = rpt '' The crystalReportViewer of the frmReportViewer form is set to rpt.  
        rptView.Show() '' The report viewer form is showed.

    End Sub

    Private Sub rptCardPayments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()

        ' With Option Strict Off the Date is converted to text in the current culture's format,
        ' and this same text is later placed inside CDate in the report's filter.
        txtStDate.Text = Date.Today.AddDays(-1)
        txtEnDate.Text = Date.Today.AddDays(-1)


        Dim mli_counter As Integer
        path = Application.ExecutablePath
        Dim ls_dsname() As String = Split(path, "\")
        ' Nothing joined with & acts as an empty string, so the loop starts building the path from
        ' nothing.
        path = Nothing
        ' Stopping one short of the upper bound drops the executable name, so "C:\App\prog.exe"
        ' yields "C:\App\".
        For mli_counter = 0 To ls_dsname.GetUpperBound(0) - 1
            path = path & ls_dsname(mli_counter) & "\"
        Next mli_counter

        ' The file name is added after one more separator.
        path = path & "\" & "DB_CRM.mdb"

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        bindReport()


        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True

        ' Printing happens only on OK, but the report is closed and disposed either way, so every
        ' Print click rebuilds it.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim strPrinterName As String
            strPrinterName = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = strPrinterName
            ' Prints one uncollated copy; a page range of 0 to 0 means all pages in Crystal's
            ' PrintToPrinter.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        rpt.Close()
        rpt.Dispose()

    End Sub

    Private Function bindReport()

        ' The query has no WHERE clause and joins only on the number plate; the dates, delete
        ' flags, amounts and ID matches are all applied later by RecordSelectionFormula.
        sqlqry = " SELECT PAYMENT_DETAILS.Pay_Date,PAYMENT_DETAILS.Payment, PAYMENT_DETAILS.Dep_Type, DTL_EXPENSE.Expns_Cost,DTL_EXPENSE.Car_Num_Plate " & _
      "FROM  PAYMENT_DETAILS PAYMENT_DETAILS INNER JOIN DTL_EXPENSE DTL_EXPENSE ON  PAYMENT_DETAILS.Car_Num_Plate = DTL_EXPENSE.Car_Num_Plate "

        objCon = New connect()
        ds = New DataSet()
        objCon.Query = sqlqry
        ds = objCon.CRM_Find()

        rpt = New CRCardPayments()
        rpt.Database.Tables("PAYMENT_DETAILS").Location = path
        rpt.Database.Tables("DTL_EXPENSE").Location = path

        Dim heading As String
        heading = "From " & txtStDate.Text & " To " & txtEnDate.Text & " Sorted by Card Type"
        rpt.SetParameterValue("heading", heading)
        '-----Setting Header to Report-------------------
        Dim Tel1 As String
        Dim business As String
        Dim eMail As String
        Dim address As String
        Dim Fax As String
        Dim comma As Boolean
        Dim ds1 As DataSet

        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        ds1 = New DataSet
        ds1 = objCon.CRM_Find()
        ' Marks whether Tel1 already holds a number, so later numbers are added after a comma; for
        ' example, Tel_No1 null, Tel_No2 "555" and Tel_No3 "777" give "555,777".
        comma = False
        ' Only the first mst_business row is used. With no row, the header parameters are set
        ' empty.
        If ds1.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("business_name")) Then business = ds1.Tables(0).Rows(0).Item("business_name")
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("email")) Then eMail = ds1.Tables(0).Rows(0).Item("email")
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("address")) Then address = ds1.Tables(0).Rows(0).Item("address")
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("Tel_No1")) Then
                Tel1 = ds1.Tables(0).Rows(0).Item("Tel_No1")
                comma = True
            End If
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("Tel_No2")) Then
                If comma = True Then
                    Tel1 = Tel1 & "," & ds1.Tables(0).Rows(0).Item("Tel_No2")
                Else
                    Tel1 = ds1.Tables(0).Rows(0).Item("Tel_No2")
                    comma = True
                End If
            End If
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("Tel_No3")) Then
                If comma = True Then
                    Tel1 = Tel1 & "," & ds1.Tables(0).Rows(0).Item("Tel_No3")
                Else
                    Tel1 = ds1.Tables(0).Rows(0).Item("Tel_No3")
                End If
            End If
            If Not IsDBNull(ds1.Tables(0).Rows(0).Item("fax_No")) Then Fax = ds1.Tables(0).Rows(0).Item("fax_No")
        End If
        ' A missing row or a null column leaves its variable as Nothing, and that value is what
        ' gets passed.
        rpt.SetParameterValue("business", business)
        rpt.SetParameterValue("Email", eMail)
        rpt.SetParameterValue("Address", address)
        rpt.SetParameterValue("Phone", Tel1)
        rpt.SetParameterValue("Fax", Fax)

        rpt.SetDataSource(ds)

        ' "0." is a numeric zero, and both date bounds are inclusive, so a range from yesterday to
        ' yesterday selects a single day.
        rpt.RecordSelectionFormula = "{PAYMENT_DETAILS.Del_Flag} = 'N' AND {PAYMENT_DETAILS.Payment} > 0." & _
                                     " AND {DTL_EXPENSE.Expns_Cost} > 0." & " AND  " & "{PAYMENT_DETAILS.Pay_Date} >= CDate('" & txtStDate.Text & "')" & " AND " & _
                                     " {PAYMENT_DETAILS.Pay_Date} <= CDate('" & txtEnDate.Text & "')" & " AND  {PAYMENT_DETAILS.Dep_Type} <> 'CASH' AND " & _
                                     "{PAYMENT_DETAILS.Pay_ID} = {DTL_EXPENSE.Cont_ID} AND " & _
                                     "{PAYMENT_DETAILS.Payment_ID} = {DTL_EXPENSE.Payment_ID} AND {DTL_EXPENSE.Del_Flag} = 'N'"
        ' Sorting on Dep_Type from the table at index 1 is what the heading's "Sorted by Card
        ' Type" refers to.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables(1).Fields("Dep_Type")

    End Function

    Public Function LoadResource()
        Dim strKey As String
        Dim chrStr As Integer
        chrStr = TextToResource.Read("Strings")
        Dim objStr As System.Resources.ResourceReader
        Dim objStrTable As Collections.IDictionaryEnumerator
        ' The relative file name is resolved against the current directory; when the file is
        ' absent, the controls keep their designer text.
        If System.IO.File.Exists("Strings.resources") = True Then
            objStr = New System.Resources.ResourceReader("Strings.resources")
            Dim strmStr As Collections.DictionaryEntry
            objStrTable = objStr.GetEnumerator

            For Each strmStr In objStr
                ' Keys are upper-cased so the match ignores case, and keys not listed below are
                ' skipped.
                strKey = strmStr.Key.ToString.ToUpper


                Select Case strKey
                    Case "RPTCARDPAYMENTS"
                        Me.Text = strmStr.Value.ToString
                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = strmStr.Value.ToString
                    Case "LBLFROM"
                        lblFrom.Text = strmStr.Value.ToString

                    Case "LBLTO"
                        lblTo.Text = strmStr.Value.ToString

                    Case "BTNPREVIEW"
                        btnPreview.Text = strmStr.Value.ToString

                    Case "BTNCANCEL"
                        btnCancel.Text = strmStr.Value.ToString

                    Case "BTNPRINT"
                        btnPrint.Text = strmStr.Value.ToString

                End Select


            Next
            objStr.Close()

        End If
    End Function
End Class
