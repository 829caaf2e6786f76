''' <summary>
''' Lets the user pick a start date, then previews or prints a pre-booking report covering the next
''' 30 days. On load the form applies captions from a resource file, sets the date to today and
''' works out the database file path next to the executable. The preview and print buttons both call
''' bindReport first. bindReport queries the bookings and the business details through the connect
''' helper, then builds a new CRPreBooking report into the shared rpt field with its heading,
''' business parameters, data and selection formula. Printing closes and disposes that report
''' afterwards, while preview hands it to a viewer form.
''' </summary>
Public Class rptExisting

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set on load to the executable's folder plus the database file name; bindReport points the
    ''' report table at it, so load must run before any preview or print.
    ''' </summary>
    Private path As String = ""
    Private ds As DataSet
    Private objCon As connect
    Private strOrder As String
    Private sqlqry As String
    ''' <summary>
    ''' Rebuilt by every bindReport call; the print handler disposes it, so each use must rebind
    ''' first.
    ''' </summary>
    Private rpt As CRPreBooking
    Private Sub btnDateFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDateFrom.Click
        Dim objP As New myCalendar()
        ' The date is taken only when the calendar returns Yes; any other result leaves the text
        ' box unchanged.
        If objP.ShowDialog(Me) = DialogResult.Yes Then
            txtDatefrom.Text = CStr(objP.Label1.Text)
        End If
        objP.Dispose()

    End Sub

    Private Sub rptExisting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        txtDatefrom.Text = CStr(Now.Today.Date)
        path = Application.ExecutablePath
        ' Splitting on backslashes and rejoining every segment but the last drops the executable
        ' name, so a path ending bin\app.exe keeps everything up to bin\ with a trailing
        ' backslash.
        Dim path_len As String() = Split(path, "\")
        Dim i As Integer
        path = Nothing
        For i = 0 To path_len.GetUpperBound(0) - 1
            path = path & path_len(i) & "\"
        Next
        path = path & "\DB_CRM.mdb"
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindReport()
        Dim objPre As New frmReportViewer()
        ' rpt was just rebuilt by bindReport, and this handler does not dispose it, so the viewer
        ' keeps using it.
        objPre.crv.ReportSource = rpt
        objPre.Text = "Rental Management - " & Me.Text & " Report"
        objPre.crv.Text = Me.Text

        objPre.Show()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        bindReport()
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True

        ' The report prints only if the user confirms; on cancel nothing prints, but the report is
        ' still closed and disposed below.
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim sPrinterName As String = PrintDialog1.PrinterSettings.PrinterName

            rpt.PrintOptions.PrinterName = sPrinterName
            ' Prints one copy without collation; zero for both start and end page prints every
            ' page.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        rpt.Close()
        rpt.Dispose()
    End Sub
    Private Function bindReport()
        ' The window excludes the chosen date and includes the date 30 days later: from 1 March it
        ' takes starts after 1 March through 31 March. txtDatefrom must parse as a date, or the
        ' CType conversion throws.
        sqlqry = "SELECT" & _
                     " PRE_BOOKING.PreBook_Date," & _
                     "PRE_BOOKING.Car_type," & _
                     "PRE_BOOKING.PreBook_Start, " & _
                     "PRE_BOOKING.PreBook_End" & _
                     " FROM PRE_BOOKING PRE_BOOKING " & _
                     " WHERE " & _
                     " PRE_BOOKING.PreBook_Start > CDate('" & txtDatefrom.Text & "') AND  PRE_BOOKING.PreBook_Start <= CDate('" & CStr(CType(txtDatefrom.Text, Date).AddDays(30)) & "') " & _
                     "ORDER BY " & _
                     " PRE_BOOKING.PreBook_Date ASC "
        objCon = New connect()
        objCon.Query = sqlqry
        ds = objCon.CRM_Find

        rpt = New CRPreBooking()

        rpt.Database.Tables("PRE_BOOKING").Location = path
        Dim address, email, business, fax, phone As String
        Dim firstAdd As Boolean
        Dim dsBusiness As DataSet
        ' The heading shows the first day included, hence AddDays(1): from 1 March it reads 2
        ' March to 31 March.
        Dim param As String = "From '" & (CType(txtDatefrom.Text, Date).AddDays(1)) & "'  To '" & (CStr(CType(txtDatefrom.Text, Date).AddDays(30))) & "' Sorted by `Pre-Booking Date` "
        rpt.SetParameterValue("heading", param)

        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        dsBusiness = New DataSet
        dsBusiness = objCon.CRM_Find()
        firstAdd = False
        ' When mst_business has no rows, the header parameters are set empty.
        If dsBusiness.Tables(0).Rows.Count > 0 Then
            ' Only the first business row is used; a null column leaves the matching variable
            ' unset.
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("business_name")) Then business = dsBusiness.Tables(0).Rows(0)("business_name")
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("email")) Then email = dsBusiness.Tables(0).Rows(0)("email")
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("address")) Then address = dsBusiness.Tables(0).Rows(0)("address")
            ' In a single-line If, both statements after Then are conditional, so firstAdd becomes
            ' True only when Tel_No1 has a value.
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("Tel_No1")) Then phone = dsBusiness.Tables(0).Rows(0)("Tel_No1") : firstAdd = True
            ' firstAdd decides whether a comma separator is needed: Tel_No1 111, Tel_No2 null and
            ' Tel_No3 333 give 111,333.
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("Tel_No2")) Then
                If firstAdd Then
                    phone = (phone & ",") & dsBusiness.Tables(0).Rows(0)("Tel_No2")
                Else
                    phone = dsBusiness.Tables(0).Rows(0)("Tel_No2")
                End If
                firstAdd = True
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("Tel_No3")) Then
                If firstAdd Then
                    phone = (phone & ",") & dsBusiness.Tables(0).Rows(0)("Tel_No3")
                Else
                    phone = dsBusiness.Tables(0).Rows(0)("Tel_No3")
                End If
            End If
            If Not IsDBNull(dsBusiness.Tables(0).Rows(0)("fax_No")) Then fax = dsBusiness.Tables(0).Rows(0)("fax_No")
        End If
        rpt.SetParameterValue("business", business)
        rpt.SetParameterValue("Email", email)
        rpt.SetParameterValue("Address", address)
        rpt.SetParameterValue("Phone", phone)
        rpt.SetParameterValue("Fax", fax)
        rpt.SetDataSource(ds)
        ' The report filter repeats the 30-day window and also keeps only rows whose Del_Flag is
        ' N.
        rpt.RecordSelectionFormula = "{PRE_BOOKING.Del_Flag} = 'N' AND {PRE_BOOKING.PreBook_Start} > CDate('" & txtDatefrom.Text & "') AND  {PRE_BOOKING.PreBook_Start} <= CDate('" & CStr(CType(txtDatefrom.Text, Date).AddDays(30)) & "') "
        ' Sorts the report by booking date, matching the query's ORDER BY.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables("PRE_BOOKING").Fields("PreBook_Date")
    End Function

    Public Function LoadResource()

        Dim intTest As Integer = TextToResource.Read("Strings")
        'CHECK WHETHER FILE EXIST
        If IO.File.Exists("Strings.resources") Then

            Dim rsxBooking As New Resources.ResourceReader("Strings.resources")
            Dim enumerator As IDictionaryEnumerator = rsxBooking.GetEnumerator
            Dim keyString As String
            Dim lblName As String
            Dim de As DictionaryEntry

            For Each de In rsxBooking
                ' Keys are upper-cased before matching, so their case in the resource file does
                ' not matter; keys that match no case are ignored.
                keyString = (de.Key.ToString().ToUpper())
                lblName = keyString

                Select Case lblName
                    Case "RPTCARDPAYMENTS"
                        Me.Text = de.Value.ToString

                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = de.Value.ToString
                    Case "LBLFROM"
                        lblFrom.Text = de.Value.ToString
                    Case "BTNPREVIEW"
                        btnPreview.Text = de.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = de.Value.ToString
                    Case "BTNPRINT"
                        btnPrint.Text = de.Value.ToString

                End Select
            Next
            rsxBooking.Close()
        End If
        Return Nothing

    End Function
End Class
