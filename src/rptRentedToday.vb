' A Windows form where the user picks a date and a sort order, then gets a Crystal report of the
' contracts that start on that date, joined to their cars, either in a preview window or sent to a
' printer. On load it applies caption text from a resource file, sets the date to today and the
' sort to car type, and builds the database path from the executable's folder. Preview and print
' both call bindReport first, which fills the shared rpt, ds and objCon fields. bindReport needs
' path, so the load handler must have run before it.
Option Explicit On 

Imports System.IO

Public Class rptRentedToday
    Inherits System.Windows.Forms.Form

    Private ds As DataSet
    Private objCon As connect
    Private strOrder As String
    Private sqlqry As String
    Private rpt As CRRentedToday
    ''' <summary>
    ''' Full path of DB_CRM.mdb. It is built in the Load handler and set as the Location of both
    ''' report tables.
    ''' </summary>
    Private path As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDate.Click
        Dim dat As New CalendarClass
        dat.setdate()
        ' The text returned by getdate is used as is in the report heading and selection formula.
        txtDate.Text = dat.getdate
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        bindReport()
        Dim rptViewer As New frmReportViewer()

        rptViewer.Text = "Rental Management - " & Me.Text & " Report"
        ' The viewer gets the rpt that bindReport has just built. Show does not block, so the
        ' report is left open here.
        rptViewer.crv.ReportSource = rpt
        rptViewer.Show()
    End Sub

    Private Sub rptRentedToday_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        txtDate.Text = CStr(Date.Today)
        rbtnCarType.Checked = True

        Dim path_array() As String
        Dim x As Integer
        path = Application.ExecutablePath
        path_array = Split(path, "\")
        ' Setting path to Nothing makes the loop start from empty, because VB joins Nothing as an
        ' empty string.
        path = Nothing
        ' Stopping one short of the upper bound drops the executable name. For example,
        ' "C:\App\Rent.exe" splits into C:, App, Rent.exe and rebuilds as "C:\App\".
        For x = 0 To path_array.GetUpperBound(0) - 1
            path += path_array(x) & "\"
        Next
        ' For the example above, the result is "C:\App\\DB_CRM.mdb".
        path += "\DB_CRM.mdb"
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim result As DialogResult
        Dim selectprinter As String

        ' A new report is bound on each click, so changes to the date or sort take effect.
        bindReport()
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        result = PrintDialog1.ShowDialog(Me)

        ' The report prints only on OK, as one copy of all pages (start and end page 0). It is
        ' then closed and disposed. On cancel, rpt stays open.
        If result = Windows.Forms.DialogResult.OK Then
            selectprinter = PrintDialog1.PrinterSettings.PrinterName
            rpt.PrintOptions.PrinterName = selectprinter
            rpt.PrintToPrinter(1, False, 0, 0)
            rpt.Close()
            rpt.Dispose()
        Else
            Exit Sub
        End If
    End Sub

    Private Function bindReport()
        Dim adr, business, email, phone, fax As String
        Dim dst As DataSet
        Dim hasphone As Boolean
        Dim hd As String
        Dim tbname As String

        '*Data Setup
        If rbtnCarType.Checked Then
            ' strOrder names the sort field and tbname names the table that owns it. The last
            ' branch covers rbtnCarNum. strOrder also appears in the heading, as in "Sorted by
            ' Car_Type".
            strOrder = "Car_Type"
            tbname = "MST_CAR"
        ElseIf rbtnStDate.Checked Then
            strOrder = "Cont_Start"
            tbname = "CONTRACT"
        Else
            strOrder = "Car_Num_Plate"
            tbname = "MST_CAR"
        End If

        ' The query has no date filter. Rows are narrowed later by the record selection formula.
        sqlqry = "SELECT CONTRACT.Cont_Start,CONTRACT.Cont_end,CONTRACT.place_returned,MST_CAR.Car_Num_Plate,MST_CAR.Car_Type FROM CONTRACT CONTRACT INNER JOIN MST_CAR MST_CAR ON CONTRACT.Business_ID = MST_CAR.Business_ID AND CONTRACT.Car_Num_Plate = MST_CAR.Car_Num_Plate "
        objCon = New connect
        objCon.Query = sqlqry
        ds = objCon.CRM_Find

        '*CR set up
        rpt = New CRRentedToday
        ' Both tables are pointed at the file in the program folder before any parameters or data
        ' are set.
        rpt.Database.Tables("CONTRACT").Location = path
        rpt.Database.Tables("MST_CAR").Location = path
        hd = "On " & txtDate.Text & " Sorted by " & strOrder
        rpt.SetParameterValue("heading", hd)

        '*Add info from mst_bussiness to report
        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        dst = New DataSet
        dst = objCon.CRM_Find
        ' hasphone records whether phone already holds a number, so later numbers are joined with
        ' a comma. For example, a null Tel_No1 with Tel_No2 "A" and Tel_No3 "B" gives "A,B".
        hasphone = False
        ' Only the first mst_business row is used. With no row, the header parameters are set
        ' empty.
        If dst.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(dst.Tables(0).Rows(0)("business_name")) Then
                business = CStr(dst.Tables(0).Rows(0)("business_name"))
            End If
            If Not IsDBNull(dst.Tables(0).Rows(0)("email")) Then
                email = CStr(dst.Tables(0).Rows(0)("email"))
            End If
            If Not IsDBNull(dst.Tables(0).Rows(0)("address")) Then
                adr = CStr(dst.Tables(0).Rows(0)("address"))
            End If
            If Not IsDBNull(dst.Tables(0).Rows(0)("Tel_No1")) Then
                phone = CStr(dst.Tables(0).Rows(0)("Tel_No1"))
                hasphone = True
            End If
            If Not IsDBNull(dst.Tables(0).Rows(0)("Tel_No2")) Then
                If hasphone Then
                    phone += ("," & dst.Tables(0).Rows(0)("Tel_No2"))
                Else
                    phone = CStr(dst.Tables(0).Rows(0)("Tel_No2"))
                    hasphone = True
                End If
            End If
            If Not IsDBNull(dst.Tables(0).Rows(0)("Tel_No3")) Then
                If hasphone Then
                    phone += ("," & dst.Tables(0).Rows(0)("Tel_No3"))
                Else
                    phone = CStr(dst.Tables(0).Rows(0)("Tel_No3"))
                End If
            End If
            If Not IsDBNull(dst.Tables(0).Rows(0)("fax_No")) Then
                fax = CStr(dst.Tables(0).Rows(0)("fax_No"))
            End If
        End If
        ' Any value that was null or absent is still Nothing when it is passed.
        rpt.SetParameterValue("business", business)
        rpt.SetParameterValue("Email", email)
        rpt.SetParameterValue("Address", adr)
        rpt.SetParameterValue("Phone", phone)
        rpt.SetParameterValue("Fax", fax)

        rpt.SetDataSource(ds)
        ' The lower and upper bounds are the same date, so Cont_Start must equal the chosen date,
        ' and Del_Flag must be 'N'. Single quotes are doubled so they cannot end the formula's
        ' string literal.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_Start} >= CDate('" & Replace(txtDate.Text, "'", "''") & "') AND {CONTRACT.Cont_Start} <= CDate('" & Replace(txtDate.Text, "'", "''") & "') AND {CONTRACT.Del_Flag} = 'N' "
        ' This replaces the field in the first existing sort slot, so the report must define at
        ' least one sort field.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables(tbname).Fields(strOrder)
        rpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
    End Function

    Public Function LoadResource()
        Dim filename As Integer

        filename = TextToResource.Read("Strings")

        ' The file is looked up by relative name, so it is found in the current working directory.
        ' Without it, the designer captions stay.
        If File.Exists("Strings.resources") Then
            Dim reader As System.Resources.ResourceReader
            reader = New System.Resources.ResourceReader("Strings.resources")
            Dim enumerator As IDictionaryEnumerator = reader.GetEnumerator()

            Dim de As DictionaryEntry
            Dim str As String
            Dim code As IDictionaryEnumerator = reader.GetEnumerator
            While code.MoveNext()
                de = CType(code.Current, DictionaryEntry)
                ' Keys are upper-cased, so matching ignores case. Unknown keys are skipped, and a
                ' repeated key overwrites the earlier one.
                str = de.Key.ToString.ToUpper
                Select Case str
                    Case "RPTRENTEDTODAY"
                        Me.Text = de.Value.ToString
                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = de.Value.ToString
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
                End Select
            End While
            ' Closing the reader releases the resource file.
            reader.Close()
        End If
    End Function

End Class
