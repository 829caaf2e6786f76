' Builds and previews a report. On load, the form works out a database file path in the
' executable's folder. Preview creates a fresh report, points its LOGO table at that path, sets
' the business-detail parameters and shows it in a new viewer window. Load must run before
' Preview.
Imports System.Data.SqlClient
Imports System.Data
Public Class rptIssue_Return
    Inherits System.Windows.Forms.Form

    Private path As String = ""
    Private ds As DataSet
    Private objCon As connect
    Private strOrder As String
    Private sqlqry As String

    Private rpt As test


#Region " Windows Form Designer generated code "


    Private Sub btnDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDate.Click
        Dim objCal As New CalendarClass
        objCal.setdate()
        txtStDate.Text = objCal.getdate()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' Must run first, so that rpt holds a new, parameterised report before it is handed to the
        ' viewer.
        bindReport()
        Dim rptViewer As New frmReportViewer
        rptViewer.Text = "Rental Management - " & Me.Text & " Report"

        rptViewer.crv.ReportSource = rpt
        rptViewer.Show()
    End Sub


    Private Sub rptIssue_Return_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        path = Application.ExecutablePath
        ' Example: C:\App\bin\x.exe splits into C:, App, bin and x.exe.
        Dim s() As String = Split(path, "\")
        path = Nothing

        Dim i As Integer
        ' Stops before the last element, which drops the executable name, so the path becomes
        ' C:\App\bin\.
        For i = 0 To s.GetUpperBound(0) - 1
            path = path & s(i) & "\"
        Next
        path = path & "\DB_CRM.mdb"
    End Sub

    Private Function bindReport()
        rpt = New test()
        ''''''''''''''''For setting logo''''
        rpt.Database.Tables.Item("LOGO").Location = path

        ''''''''''''''End'''''''''''''''''''''''

        rpt.SetParameterValue("businessName", "Sample Rentals Ltd")
        rpt.SetParameterValue("Email", "contact@company.example")
        rpt.SetParameterValue("Address", "12 Sample Street, Example City")
        rpt.SetParameterValue("Phone", "555-0100,555-0101,555-0102")
        rpt.SetParameterValue("Fax", "555-0199")
        rpt.SetParameterValue("Web", "www.company.example")

    End Function

#End Region
End Class
