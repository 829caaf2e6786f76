''' <summary>
''' Lets the user choose a date range and a sort order, then builds an income-per-car report from
''' contract and car data to preview or print. On load, the form applies translated captions, sets
''' the range to the current month and works out the database path beside the executable. Preview
''' and print both call bindreport first. bindreport builds a fresh report in the rpt field, fills
''' it with query results and header values from the business record, and sets the date filter and
''' sort field. The caller then shows or prints that report.
''' </summary>
Public Class rptIncomeCar
    Inherits System.Windows.Forms.Form
    Private ds As DataSet
    Private objCon As connect
    Private strOrder As String
    Private sqlqry As String
    ''' <summary>
    ''' Holds the executable's folder plus DB_CRM.mdb. It is built in the Load handler, which must
    ''' run before bindreport uses it.
    ''' </summary>
    Private path As String
    ''' <summary>
    ''' A new report is created on every bindreport call; the preview and print handlers use
    ''' whichever one was built last.
    ''' </summary>
    Private rpt As CRIncomePerCar

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Private Sub btnstDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstDate.Click
        Dim objcalendar As New CalendarClass
        objcalendar.setdate()
        ' bindreport later puts this text unchanged into both the heading and the CDate filter.
        txtStDate.Text = objcalendar.getdate
    End Sub

    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnDate.Click
        Dim objcalendar As New CalendarClass
        objcalendar.setdate()
        txtEnDate.Text = objcalendar.getdate
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindreport()
        Dim frm As New frmReportViewer
        frm.Text = "Rental Management - " + Me.Text + " Report"
        ' The viewer gets the report bindreport just built, and this handler never closes it,
        ' unlike the print path.
        frm.crv.ReportSource = rpt
        frm.Show()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        bindreport()

        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim printerName As String = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = printerName
            ' Prints one copy, uncollated, with page bounds 0 and 0.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        ' The report is closed and disposed even if the dialog was cancelled, because the next
        ' preview or print builds a new one.
        rpt.Close()
        rpt.Dispose()
    End Sub

    Private Sub rptIncomeCar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        ' Gives the first day of the month: on the 14th, AddDays(-(14-1)) moves back 13 days to
        ' the 1st.
        Me.txtStDate.Text = DateTime.Today.AddDays(-(DateTime.Today.Day - 1))
        ' Gives the last day of the month: on the 14th of a 30-day month, AddDays(30-14) moves
        ' forward 16 days to the 30th.
        Me.txtEnDate.Text = DateTime.Today.AddDays(DateTime.DaysInMonth(DateTime.Today.Year, DateTime.Today.Month) - DateTime.Today.Day)
        rbtnCarType.Checked = True

        Dim i As Integer
        path = Application.ExecutablePath
        Dim arr() As String = Split(path, "\")
        ' Clearing path lets the &= loop start from empty, since VB concatenation treats Nothing
        ' as an empty string.
        path = Nothing
        ' Joins every segment except the last (the exe name): C:\App\bin\Rental.exe gives
        ' "C:\App\bin\".
        For i = 0 To arr.GetUpperBound(0) - 1
            path &= arr(i) & "\"
        Next

        ' Because the loop already ends with a backslash, the example above becomes
        ' C:\App\bin\\DB_CRM.mdb.
        path = path & "\DB_CRM.mdb"

    End Sub

    Private Function bindreport()
        ' strOrder appears in the heading text and also names the MST_CAR field used for the sort
        ' at the end.
        If rbtnCarType.Checked = True Then
            strOrder = "Car_Type"
        Else
            strOrder = "Car_Num_Plate"
        End If
        ' The query has no WHERE clause; filtering by date, charge and delete flag happens only in
        ' the record selection formula.
        sqlqry = " SELECT CONTRACT.Cont_Start,CONTRACT.Cont_end,CONTRACT.Total_Charge,MST_CAR.Car_Num_Plate, MST_CAR.Car_Type FROM CONTRACT CONTRACT INNER JOIN MST_CAR MST_CAR ON  CONTRACT.Business_ID = MST_CAR.Business_ID AND CONTRACT.Car_Num_Plate =  MST_CAR.Car_Num_Plate  "
        objCon = New connect
        objCon.Query = sqlqry
        ds = objCon.CRM_Find

        rpt = New CRIncomePerCar

        ' Both report tables are pointed at the computed database path.
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("MST_CAR").Location = path

        'set report parameter
        Dim heading As String = "From " & Me.txtStDate.Text & " To " & Me.txtEnDate.Text & " Sorted by " & strOrder

        rpt.SetDataSource(ds)
        rpt.SetParameterValue("heading", heading)

        Dim busdt As DataSet
        Dim cont As Boolean
        Dim busName As String
        Dim email As String
        Dim telNo As String
        Dim faxNo As String
        Dim Address As String
        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        busdt = New DataSet
        busdt = objCon.CRM_Find
        ' cont records whether any phone number has been taken yet, so later numbers are joined
        ' with commas. For example, Tel_No1 null, Tel_No2 "555" and Tel_No3 "777" give "555,777".
        cont = False
        ' Only the first mst_business row is used. With no row, the header parameters are set
        ' empty.
        If busdt.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("business_name")) Then
                busName = busdt.Tables(0).Rows(0).Item("business_name")
            End If
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("email")) Then
                email = busdt.Tables(0).Rows(0).Item("email")
            End If
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("address")) Then
                Address = busdt.Tables(0).Rows(0).Item("address")
            End If
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("Tel_No1")) Then
                telNo = busdt.Tables(0).Rows(0).Item("Tel_No1")
                cont = True
            End If
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("Tel_No2")) Then
                If cont = True Then
                    telNo = telNo & "," & busdt.Tables(0).Rows(0).Item("Tel_No2")
                Else
                    telNo = busdt.Tables(0).Rows(0).Item("Tel_No2")
                    cont = True
                End If
            End If
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("Tel_No3")) Then
                If cont = True Then
                    telNo = telNo & "," & busdt.Tables(0).Rows(0).Item("Tel_No3")
                Else
                    telNo = busdt.Tables(0).Rows(0).Item("Tel_No3")
                End If
            End If
            If Not IsDBNull(busdt.Tables(0).Rows(0).Item("fax_No")) Then
                faxNo = busdt.Tables(0).Rows(0).Item("fax_No")
            End If

        End If
        ' Any column that was null, or every column when there is no row, leaves its variable as
        ' Nothing.
        rpt.SetParameterValue("business", busName)
        rpt.SetParameterValue("Email", email)
        rpt.SetParameterValue("Address", Address)
        rpt.SetParameterValue("Phone", telNo)
        rpt.SetParameterValue("Fax", faxNo)

        ' Keeps contracts whose Cont_end falls inside the inclusive range, with Total_Charge above
        ' zero and Del_Flag 'N'. The dates go in as raw text, so CDate must be able to parse
        ' whatever the text boxes hold.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_end} >= CDate('" & Me.txtStDate.Text & "') AND  {CONTRACT.Cont_end} <= CDate('" & Me.txtEnDate.Text & "')  and {CONTRACT.Total_Charge} > 0   AND {CONTRACT.Del_Flag} = 'N'"
        ' Replaces the field of the report's first existing sort entry, so the report must define
        ' at least one.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables("MST_CAR").Fields(strOrder)
    End Function

    ''' <summary>
    ''' Reads Strings.resources by a relative path, resolved against the working directory. It
    ''' matches keys without regard to case by upper-casing them and ignores unknown keys. If the
    ''' file is missing, the designer captions stay.
    ''' </summary>
    Function LoadResource()
        Dim ResourceId As Int32
        ResourceId = TextToResource.Read("Strings")

        If System.IO.File.Exists("Strings.resources") Then
            Dim TextResource As DictionaryEntry
            Dim Textenum As IDictionaryEnumerator
            Dim Reader As New System.Resources.ResourceReader("Strings.resources")
            Textenum = Reader.GetEnumerator()
            Dim key As String
            Dim en As System.Collections.IDictionaryEnumerator = Reader.GetEnumerator()
            While en.MoveNext()
                TextResource = en.Current
                key = TextResource.Key.ToString.ToUpper()
                Select Case key
                    Case "RPTINCOMECAR"
                        Me.Text = TextResource.Value.ToString
                    Case "GBOXSELECTDATE"
                        Me.gboxSelectDate.Text = TextResource.Value.ToString
                    Case "LBLFROM"
                        Me.lblFrom.Text = TextResource.Value.ToString
                    Case "LBLTO"
                        Me.lblTo.Text = TextResource.Value.ToString
                    Case "BTNPREVIEW"
                        Me.btnPreview.Text = TextResource.Value.ToString
                    Case "BTNCANCEL"
                        Me.btnCancel.Text = TextResource.Value.ToString
                    Case "BTNPRINT"
                        Me.btnPrint.Text = TextResource.Value.ToString
                    Case "GBOXSORTBY"
                        Me.gboxSortBy.Text = TextResource.Value.ToString
                    Case "RBTNCARNUM"
                        Me.rbtnCarNum.Text = TextResource.Value.ToString
                    Case "RBTNCARTYPE"
                        Me.rbtnCarType.Text = TextResource.Value.ToString
                End Select
            End While
            ' The reader is closed only after every entry has been enumerated.
            Reader.Close()
        End If
    End Function

End Class
