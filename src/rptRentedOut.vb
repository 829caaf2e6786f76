' This form lets the user pick a date range and a sort order, then builds a Crystal report of
' contracted cars to preview or print. Load fills in the first and last day of the current month,
' sets captions from a resource file and works out the database path beside the executable.
' Preview and Print both call bindReport first. It creates a new report in the rpt field, points
' the report's tables at that path, and sets the header parameters, the row filter and the sort.
' The buttons then use rpt, so it holds a usable report only after bindReport has run.
Option Strict Off
Option Explicit On
Public Class rptRentedOut
    Dim ds As DataSet
    Dim objCon As connect
    Dim strOrder As String
    Dim sqlqry As String
    Dim path As String
    ''' <summary>
    ''' bindReport replaces this on every call. Print closes and disposes it afterwards, while
    ''' Preview hands it to the viewer form.
    ''' </summary>
    Dim rpt As CRRentedout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnstDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstDate.Click
        Dim date1 As New CalendarClass
        date1.setdate()
        ' Whatever text lands here is later spliced into the heading and into the CDate calls of
        ' the selection formula, so it must be a date string that the report can parse.
        txtStDate.Text = date1.getdate()
    End Sub

    Private Sub btnEnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnDate.Click
        Dim date1 As New CalendarClass
        date1.setdate()
        txtEnDate.Text = date1.getdate()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindReport()
        Dim frm As New frmReportViewer
        frm.Text = "Rental Management - " & Me.Text & " Report"
        frm.crv.ReportSource = rpt
        frm.Show()
    End Sub

    Private Sub rptRentedOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        ' Subtracting the day of the month and adding one gives the first of the month: on the
        ' 17th, AddDays(-16).
        txtStDate.Text = CDate(System.DateTime.Today.AddDays(-System.DateTime.Today.Day + 1))
        ' Adding the days in the month minus today's day gives the last day: in a 30-day month on
        ' the 17th, AddDays(13) lands on the 30th.
        txtEnDate.Text = CDate(System.DateTime.Today.AddDays(System.DateTime.DaysInMonth(System.DateTime.Today.Year, _
                        System.DateTime.Today.Month) - System.DateTime.Today.Day))
        rbtnCarType.Checked = True

        path = Application.ExecutablePath
        Dim tmp() As String
        tmp = Split(path, "\")
        path = ""
        Dim i As Integer

        ' Stopping one short of the upper bound drops the last piece, the executable's file name,
        ' so only its folder is rebuilt with a backslash after each part.
        For i = 0 To tmp.GetUpperBound(0) - 1
            path = path & tmp(i) & "\"
        Next i
        ' For C:\App\bin\app.exe the loop yields "C:\App\bin\", and this line appends the literal
        ' to it.
        path = path & "\DB_CRM.mdb"

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        bindReport()
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            Dim sPrinterName As String = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = sPrinterName
            ' This prints one copy, uncollated, with 0 and 0 as the page range.
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        ' This runs whether or not the dialog was confirmed, so a cancelled print still releases
        ' the report built for it.
        rpt.Close()
        rpt.Dispose()
    End Sub

    Private Function bindReport()


        '********************************************************************************
        '*                              NOTE FOR RENTED OUT REPORT
        '* The report is supposed to produce a list of cars, that has created a contract
        '* in the specified date range. The criteria of the report is as follows:
        '* 1. Cont_Start <= report end date 
        '* 
        '********************************************************************************
        sqlqry = "SELECT MST_CAR.Car_Num_Plate,MST_CAR.Car_Type,CONTRACT.Cont_Start,CONTRACT.Cont_end, " & _
                  "CONTRACT.place_returned FROM MST_CAR MST_CAR INNER JOIN CONTRACT CONTRACT ON " & _
                   " MST_CAR.Business_ID = CONTRACT.Business_ID AND MST_CAR.Car_Num_Plate = CONTRACT.Car_Num_Plate "
        Dim str1, bizName, bizEmail As String
        Dim tmp, phone, fax As String
        Dim tblName As String

        If rbtnCarType.Checked Then
            strOrder = "Car_Type"
            tblName = "MST_CAR"
        ElseIf rbtnStDate.Checked Then
            strOrder = "Cont_Start"
            tblName = "CONTRACT"
        ElseIf rbtnEnDate.Checked Then
            strOrder = "Cont_End"
            tblName = "CONTRACT"
        Else
            strOrder = "Car_Num_Plate"
            tblName = "CONTRACT"
        End If

        objCon = New connect
        objCon.Query = sqlqry
        ' The query has no date condition, so ds holds every joined car and contract row. The date
        ' range is applied later by the RecordSelectionFormula.
        ds = objCon.CRM_Find

        rpt = New CRRentedout
        ' Both tables are pointed at the path computed in Load, so the form must have loaded
        ' before this runs.
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("MST_CAR").Location = path

        str1 = "From '" + txtStDate.Text + "' to '" + txtEnDate.Text + "' Sorted by " + strOrder
        rpt.SetParameterValue("heading", str1)

        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email " & _
                       "from mst_business"
        Dim ds5 As New DataSet
        ds5 = objCon.CRM_Find
        ' c records whether phone already holds a number, so later numbers are joined with a
        ' comma. For example, if Tel_No1 is null and Tel_No2 and Tel_No3 hold X and Y, phone
        ' becomes "X,Y".
        Dim c As Boolean = False

        ' Only the first mst_business row is used. If there is none, the header parameters are
        ' set empty.
        If ds5.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("business_name")) Then
                bizName = ds5.Tables(0).Rows(0).Item("business_name")
            End If
            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("email")) Then
                bizEmail = ds5.Tables(0).Rows(0).Item("email")
            End If
            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("address")) Then
                tmp = ds5.Tables(0).Rows(0).Item("address")
            End If

            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("Tel_No1")) Then
                phone = ds5.Tables(0).Rows(0).Item("Tel_No1")
                c = True
            End If
            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("Tel_No2")) Then
                If c Then
                    phone = phone & "," & ds5.Tables(0).Rows(0).Item("Tel_No2")
                Else
                    phone = ds5.Tables(0).Rows(0).Item("Tel_No2")
                    c = True
                End If
            End If
            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("Tel_No3")) Then
                If c Then
                    phone = phone & "," & ds5.Tables(0).Rows(0).Item("Tel_No3")
                Else
                    phone = ds5.Tables(0).Rows(0).Item("Tel_No3")
                End If
            End If
            If Not IsDBNull(ds5.Tables(0).Rows(0).Item("fax_No")) Then
                fax = ds5.Tables(0).Rows(0).Item("fax_No")
            End If

        End If
        ' Any field that was null, or every field when mst_business has no rows, leaves its
        ' variable unassigned, and that unassigned value is what gets passed here.
        rpt.SetParameterValue("business", bizName)
        rpt.SetParameterValue("Email", bizEmail)
        rpt.SetParameterValue("Address", tmp)
        rpt.SetParameterValue("Phone", phone)
        rpt.SetParameterValue("Fax", fax)


        rpt.SetDataSource(ds)

        ' A contract is kept if it is not deleted and either ends inside the range, or starts on
        ' or before the end date and ends after it. A contract that ended before the start date is
        ' dropped.
        rpt.RecordSelectionFormula = "{CONTRACT.Del_Flag} = 'N' AND (({CONTRACT.Cont_End} >= CDate('" + txtStDate.Text + _
                                     "') AND  {CONTRACT.Cont_End} <=CDate('" + txtEnDate.Text + "')) OR  ( {CONTRACT.Cont_Start} <=CDate('" + _
                                     txtEnDate.Text + "') AND  {CONTRACT.Cont_End} > CDate('" + txtEnDate.Text + "'))) "
        ' This replaces the field of the report's first sort entry, which assumes the report
        ' defines at least one. The direction is always descending, whatever button was chosen.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables(tblName).Fields(strOrder)
        rpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.DescendingOrder

    End Function

    Public Function LoadResource()
        Dim x As Integer
        x = TextToResource.Read("Strings")
        ' The file is looked up by a relative name, so it resolves against the current working
        ' directory. If it is missing, the designer captions stay.
        If System.IO.File.Exists("Strings.resources") Then
            Dim de As DictionaryEntry
            Dim ide As IDictionaryEnumerator
            Dim rr As New System.Resources.ResourceReader("Strings.resources")
            ide = rr.GetEnumerator
            Dim ind_up As IDictionaryEnumerator = rr.GetEnumerator
            Dim UP, up1 As String
            While ind_up.MoveNext
                de = CType(ind_up.Current, DictionaryEntry)
                ' Keys are uppercased before matching, so the resource file's key case doesn't
                ' matter. Keys that match no case below are skipped.
                UP = de.Key.ToString.ToUpper
                up1 = UP
                Select Case up1
                    Case "RPTRENTEDOUT"
                        Me.Text = de.Value.ToString
                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = de.Value.ToString
                    Case "LBLSTDATE"
                        lblStDate.Text = de.Value.ToString
                    Case "LBLENDATE"
                        lblEnDate.Text = de.Value.ToString
                    Case "BTNPREVIEW"
                        btnPreview.Text = de.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = de.Value.ToString
                    Case "BTNPRINT"
                        btnPrint.Text = de.Value.ToString
                    Case "GBOXSORTBY"
                        gboxSortBy.Text = de.Value.ToString
                    Case "RBTNCARNUM"
                        rbtnCarNum.Text = de.Value.ToString
                    Case "RBTNCARTYPE"
                        rbtnCarType.Text = de.Value.ToString
                    Case "RBTNSTDATE"
                        rbtnStDate.Text = de.Value.ToString
                    Case "RBTNENDATE"
                        rbtnEnDate.Text = de.Value.ToString
                End Select
            End While
            ' Closing the reader releases the resources file after every entry has been applied.
            rr.Close()
        End If
    End Function

End Class
