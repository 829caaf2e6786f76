' A Windows Form where the user picks a date range and then previews or prints a Crystal partner
' commission report. On load it sets captions from a resource file, defaults the range to the
' current month and builds a database file path from the executable's folder. Preview and print
' both call bindReport first. bindReport queries contracts joined to partners, fills the report's
' header parameters from the business table, points the report tables at that path, and filters
' and sorts the rows. The report object rpt is a form field that bindReport creates and the button
' handlers then use.
Option Strict Off
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Public Class rptpartner
    ''' <summary>
    ''' Holds the contract and partner rows from the most recent bindReport call, which become the
    ''' report's data source.
    ''' </summary>
    Dim ds As DataSet

    Dim objCon As connect
    Dim strOrder As String
    Dim sqlqry As String

    ''' <summary>
    ''' Built once in Load and read by bindReport for every table location, so Load must run before
    ''' any report is bound.
    ''' </summary>
    Dim path As String
    ''' <summary>
    ''' A new report object is created on every bindReport call, and the print handler closes and
    ''' disposes it afterwards.
    ''' </summary>
    Dim rpt As CRPrtnrcommisn

    Public Sub New()
        MyBase.New()

        '    This call is required by the Windows Form Designer.
        InitializeComponent()

        '    Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub rptpartner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path1() As String
        Dim i As Integer
        LoadResource()

        ' Steps back to the first of the month. On the 14th of March, AddDays(-14 + 1) gives the
        ' 1st of March.
        txtStDate.Text = Date.Today.AddDays(-Date.Today.Day + 1)
        ' Steps forward to the month's last day. On the 14th of March, AddDays(31 - 14) gives the
        ' 31st of March.
        txtEnDate.Text = Date.Today.AddDays(Date.DaysInMonth(Date.Today.Year, Date.Today.Month) - Date.Today.Day)
        path = Application.ExecutablePath


        ' Drops the last path segment, which is the executable's name, and keeps the folders. For
        ' example, C:\App\bin\x.exe splits into four parts, and the loop rejoins only the first
        ' three, each followed by a backslash.
        path1 = Microsoft.VisualBasic.Split(path, "\")
        path = ""
        For i = 0 To path1.GetUpperBound(0) - 1
            path = path & path1(i) & "\"
        Next
        path = path & "\db_CRM.mdb"
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim frmReportViewer As frmReportViewer

        ' The report is rebuilt on each click, so the viewer always shows the dates currently in
        ' the text boxes.
        bindReport()
        frmReportViewer = New frmReportViewer
        frmReportViewer.Text = "Rental Management - " & Me.Text & " Report"
        frmReportViewer.crv.ReportSource = rpt
        frmReportViewer.Show()
    End Sub

    Private Sub btnStDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStDate.Click
        Dim cadtDate As New CalendarClass

        cadtDate.setdate()
        txtStDate.Text = cadtDate.getdate()

    End Sub

    Private Sub btnEndate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndate.Click
        Dim cadtDate As New CalendarClass

        cadtDate.setdate()
        txtEnDate.Text = cadtDate.getdate()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strPrinter As String

        bindReport()
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        ' The report prints only when the user confirms the dialog. It is closed and disposed
        ' whether or not it was printed.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            strPrinter = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = strPrinter
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        rpt.Close()
        rpt.Dispose()
    End Sub

    Private Function bindReport()
        Dim dsROwner As DataSet
        Dim datEndDate, datStDate As Date
        Dim strRHName, strAddress, strbus, strbusEmail, strphone, strfax As String
        Dim blnphone As Boolean

        ' The query itself has no date filter. Dates, commission and deletion filtering are
        ' applied later by the record selection formula.
        sqlqry = " SELECT CONTRACT.Cont_Start," & _
                         "CONTRACT.prtnr_Commisn," & _
                         "MST_PARTNER.prtnr_Name, " & _
                         "MST_PARTNER.prtnr_Commisn" & _
                " FROM CONTRACT CONTRACT INNER JOIN MST_PARTNER MST_PARTNER ON  CONTRACT.Business_ID = MST_PARTNER.Business_ID AND  CONTRACT.prtnr_ID = MST_PARTNER.prtnr_ID "

        objCon = New connect()
        objCon.Query = sqlqry
        ds = objCon.CRM_Find()

        rpt = New CRPrtnrcommisn()
        ' Each table named in the report is redirected to the database file found next to the
        ' executable.
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("MST_PARTNER").Location = path
        rpt.Database.Tables("CUSTOMER").Location = path

        Dim strheading As String = "From " & txtStDate.Text & " To " & txtEnDate.Text & " Sorted by `Partner Name`"
        rpt.SetParameterValue("heading", strheading)

        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        dsROwner = New DataSet
        dsROwner = objCon.CRM_Find()
        blnphone = False
        ' Only the first business row is read. With no row, the header parameters are set empty.
        If dsROwner.Tables(0).Rows.Count > 0 Then
            If IsDBNull(dsROwner.Tables(0).Rows(0)("business_name")) = False Then
                strbus = CType(dsROwner.Tables(0).Rows(0)("business_name"), String)
            End If
            If IsDBNull(dsROwner.Tables(0).Rows(0)("email")) = False Then
                strbusEmail = CType(dsROwner.Tables(0).Rows(0)("email"), String)
            End If
            If IsDBNull(dsROwner.Tables(0).Rows(0)("address")) = False Then
                strAddress = CType(dsROwner.Tables(0).Rows(0)("address"), String)
            End If
            If IsDBNull(dsROwner.Tables(0).Rows(0)("Tel_No1")) = False Then
                strphone = CType(dsROwner.Tables(0).Rows(0)("Tel_No1"), String)
                blnphone = True
            End If
            ' Phone numbers are joined with commas, skipping nulls. For example, Tel_No1 "111", a
            ' null Tel_No2 and Tel_No3 "333" give "111,333".
            If IsDBNull(dsROwner.Tables(0).Rows(0)("Tel_No2")) = False Then
                If blnphone = True Then
                    strphone += "," & dsROwner.Tables(0).Rows(0)("Tel_No2")
                Else
                    strphone = CType(dsROwner.Tables(0).Rows(0)("Tel_No2"), String)
                    blnphone = True
                End If
            End If
            If IsDBNull(dsROwner.Tables(0).Rows(0)("Tel_No3")) = False Then
                If blnphone = True Then
                    strphone += "," & dsROwner.Tables(0).Rows(0)("Tel_No3")
                Else
                    strphone = CType(dsROwner.Tables(0).Rows(0)("Tel_No3"), String)
                End If
            End If
            If IsDBNull(dsROwner.Tables(0).Rows(0)("fax_No")) = False Then
                strfax = CType(dsROwner.Tables(0).Rows(0)("fax_No"), String)
            End If
        End If
        rpt.SetParameterValue("business", strbus)
        rpt.SetParameterValue("Email", strbusEmail)
        rpt.SetParameterValue("Address", strAddress)
        rpt.SetParameterValue("Phone", strphone)
        rpt.SetParameterValue("Fax", strfax)

        rpt.SetDataSource(ds)
        ' The text box contents are placed inside CDate in the formula. Rows are kept only within
        ' the inclusive date range, with commission above zero and Del_Flag equal to 'N'.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_Start} >= CDate('" & txtStDate.Text & "') AND  {CONTRACT.Cont_Start} <=  CDate('" & txtEnDate.Text & "') AND  {CONTRACT.prtnr_Commisn} > 0 AND {CONTRACT.Del_Flag} = 'N' "
        ' The report is sorted ascending by partner name, which matches the wording of the
        ' heading.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables("MST_PARTNER").Fields("prtnr_Name")
        rpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
    End Function

    Public Function LoadResource()
        Dim iStringSeq As Integer
        iStringSeq = TextToResource.Read("Strings")


        ' If the resource file is absent, the designer's captions stay as they are.
        If IO.File.Exists("Strings.resources") Then
            Dim resourceReader As Resources.ResourceReader = New Resources.ResourceReader("Strings.resources")
            Dim de As IDictionaryEnumerator = resourceReader.GetEnumerator()
            Dim de2 As DictionaryEntry
            Dim TextToReturn, strRecord As String
            For Each de2 In resourceReader
                ' Keys are upper-cased before matching, so the case of resource keys does not
                ' matter. Keys that match no case are ignored.
                TextToReturn = de2.Key.ToString().ToUpper()
                strRecord = TextToReturn
                Select Case strRecord
                    Case "RPTPARTNER"
                        Text = de2.Value.ToString()
                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = de2.Value.ToString()
                    Case "LBLFROM"
                        lblFrom.Text = de2.Value.ToString()
                    Case "LBLTO"
                        lblTo.Text = de2.Value.ToString()
                    Case "BTNPREVIEW"
                        btnPreview.Text = de2.Value.ToString()
                    Case "BTNCANCEL"
                        btnCancel.Text = de2.Value.ToString()
                    Case "BTNPRINT"
                        btnPrint.Text = de2.Value.ToString()
                End Select
            Next
            ' The reader is closed after all entries have been read.
            resourceReader.Close()
        End If
    End Function
End Class
