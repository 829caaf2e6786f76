' Builds and shows a Crystal report of car contracts ending on a chosen date, sorted by car type
' or by number plate. On load the form takes its captions from a resource file, sets the date to
' today and works out the database path next to the executable. Both Preview and Print first call
' bindReport. It queries the contracts and the business details, creates a new report object in
' rpt and sets its parameters, filter and sort. Preview hands that report to a viewer form, while
' Print sends it to a chosen printer and then disposes it.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing.Printing

Public Class rptReturnToday
    Dim ds As DataSet
    Dim objCon As connect
    Dim strOrder As String
    Dim sqlqry As String
    ''' <summary>
    ''' Replaced on each bindReport call; the Preview and Print handlers use whichever report the
    ''' latest call built.
    ''' </summary>
    Dim rpt As CRTodayreturn
    ''' <summary>
    ''' Database file path built in the Load handler; bindReport points both report tables at it, so
    ''' it must be set before any report is bound.
    ''' </summary>
    Dim Path As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDate.Click
        Dim date1 As New CalendarClass
        date1.setdate()
        txtDate.Text = date1.getdate()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' The report instance is handed to the viewer and is not closed here, unlike in the Print
        ' handler.
        bindReport()
        Dim frm As New frmReportViewer
        frm.Text = "Rental Management" & " - " & Me.Text & " Report"
        frm.crv.ReportSource = rpt
        frm.Show()
    End Sub

    Private Sub rptReturnToday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
        ' The date is stored as text in the current culture's format; the same text goes into the
        ' heading and is parsed by CDate in the record selection formula.
        txtDate.Text = Date.Today
        ' Checking this radio button makes Car_Type the default sort field.
        rbtnCarType.Checked = True
        ' get the path, removing the exe name and adding the database file name
        Path = Application.ExecutablePath
        Dim lstr() As String = Split(Path, "\")
        Path = Nothing
        Dim lint As Integer
        ' Keeps every path segment except the last (the executable name), each followed by a
        ' backslash, e.g. C:\App\Rental.exe gives C:\App\ before the database name is appended.
        For lint = 0 To lstr.GetUpperBound(0) - 1
            Path += lstr(lint) + "\"
        Next
        Path += "\DB_CRM.mdb"

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        bindReport()
        Dim printername As String
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.ShowHelp = True
        Dim dlgResult As DialogResult = PrintDialog1.ShowDialog(Me)
        If (dlgResult = DialogResult.OK) Then
            printername = PrintDialog1.PrinterSettings.PrinterName()

            rpt.PrintOptions.PrinterName = printername
            rpt.PrintToPrinter(1, False, 0, 0)
        End If
        ' The report is closed and disposed whether or not the dialog was confirmed, so a later
        ' Print or Preview relies on bindReport creating a fresh one.
        rpt.Close()
        rpt.Dispose()

    End Sub
    Private Function bindReport()

        If rbtnCarType.Checked = True Then
            ' strOrder serves both as heading text and as the MST_CAR field name used for sorting,
            ' so each value here must exactly match a field name of that table.
            strOrder = "Car_Type"
        Else
            strOrder = "Car_Num_Plate"
        End If

        ' The query has no date or flag condition; rows are narrowed later by the record selection
        ' formula.
        sqlqry = "SELECT CONTRACT.Cont_Start,CONTRACT.Cont_end,CONTRACT.place_returned,CONTRACT.Del_Flag,MST_CAR.Car_Num_Plate," & _
        "MST_CAR.Car_Type FROM CONTRACT CONTRACT INNER JOIN MST_CAR MST_CAR ON CONTRACT.Business_ID = MST_CAR.Business_ID" & _
        " AND CONTRACT.Car_Num_Plate = MST_CAR.Car_Num_Plate "


        objCon = New connect
        objCon.Query = sqlqry
        ds = objCon.CRM_Find()
        rpt = New CRTodayreturn
        rpt.Database.Tables("CONTRACT").Location = Path
        rpt.Database.Tables("MST_CAR").Location = Path

        Dim header As String
        header = "On " + txtDate.Text + " Sorted by " + strOrder


        rpt.SetParameterValue("heading", header)
        Dim address, phone, business, email, fax As String

        Dim conttel As Boolean
        objCon.Query = "Select business_name,address,tel_no1,tel_no2,tel_no3,Fax_no,Email from mst_business"
        Dim ds2 As New DataSet
        ds2 = objCon.CRM_Find()
        conttel = False
        ' Only the first business row is read. With no row, the five header parameters are
        ' set with empty values.
        If ds2.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(ds2.Tables(0).Rows(0)("business_name")) Then business = ds2.Tables(0).Rows(0)("business_name")
            If Not IsDBNull(ds2.Tables(0).Rows(0)("email")) Then email = ds2.Tables(0).Rows(0)("email")
            If Not IsDBNull(ds2.Tables(0).Rows(0)("address")) Then address = ds2.Tables(0).Rows(0)("address")
            ' Phone numbers are joined with commas and null ones are skipped; conttel records
            ' whether phone already holds a number, e.g. Tel_No1 null, Tel_No2 555 and Tel_No3 777
            ' give 555,777.
            If Not IsDBNull(ds2.Tables(0).Rows(0)("Tel_No1")) Then phone = ds2.Tables(0).Rows(0)("Tel_No1") : conttel = True
            If Not IsDBNull(ds2.Tables(0).Rows(0)("Tel_No2")) Then
                If conttel = True Then
                    phone = phone & "," & ds2.Tables(0).Rows(0)("Tel_No2")
                Else
                    phone = ds2.Tables(0).Rows(0)("Tel_No2")
                End If
                conttel = True

            End If
            If Not IsDBNull(ds2.Tables(0).Rows(0)("Tel_No3")) Then
                If conttel = True Then
                    phone = phone & "," & ds2.Tables(0).Rows(0)("Tel_No3")
                Else
                    phone = ds2.Tables(0).Rows(0)("Tel_No3")

                End If

            End If
            If Not IsDBNull(ds2.Tables(0).Rows(0)("fax_No")) Then fax = ds2.Tables(0).Rows(0)("fax_No")

        End If
        rpt.SetParameterValue("business", business)
        rpt.SetParameterValue("Email", email)
        rpt.SetParameterValue("Address", address)
        rpt.SetParameterValue("Phone", phone)
        rpt.SetParameterValue("Fax", fax)
        rpt.SetDataSource(ds)
        ' Only contracts whose end date equals the typed date and whose Del_Flag is N are shown;
        ' single quotes in the text are doubled so they stay inside the formula's string literal.
        rpt.RecordSelectionFormula = "{CONTRACT.Cont_end} = CDate('" + txtDate.Text.Replace("'", "''") + "') AND {CONTRACT.Del_Flag} = 'N'"
        ' Assumes the report already defines at least one sort field; its first slot is redirected
        ' to the chosen field in ascending order.
        rpt.DataDefinition.SortFields(0).Field = rpt.Database.Tables("MST_CAR").Fields(strOrder)
        rpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder

    End Function

    ''' <summary>
    ''' Overrides control captions with values from Strings.resources, found relative to the current
    ''' working directory; if the file is missing, the designer captions remain.
    ''' </summary>
    Function LoadResource()
        Dim ResourceChange As Integer
        ResourceChange = TextToResource.Read("Strings")
        Dim fileExists As Boolean
        fileExists = System.IO.File.Exists("Strings.resources")
        If fileExists = True Then
            Dim reader As New System.Resources.ResourceReader("Strings.resources")
            Dim d As IDictionaryEnumerator = reader.GetEnumerator
            Dim entry As DictionaryEntry
            Dim Resource_Key As String
            For Each entry In reader
                ' Keys are upper-cased so matching ignores case; keys not listed below are
                ' ignored.
                Resource_Key = entry.Key.ToString.ToUpper
                Select Case Resource_Key
                    Case "RPTRETURNTODAY"
                        Me.Text = entry.Value.ToString
                    Case "GBOXSELECTDATE"
                        gboxSelectDate.Text = entry.Value.ToString
                    Case "BTNPREVIEW"
                        btnPreview.Text = entry.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = entry.Value.ToString
                    Case "BTNPRINT"
                        btnPrint.Text = entry.Value.ToString
                    Case "GBOXSORTBY"
                        gboxSortBy.Text = entry.Value.ToString
                    Case "RBTNCARNUM"
                        rbtnCarNum.Text = entry.Value.ToString

                    Case "RBTNCARTYPE"
                        rbtnCarType.Text = entry.Value.ToString

                End Select
            Next

            'Close the reader
            reader.Close()

        End If
    End Function


End Class
