''' <summary>
''' Opens a CRIncomes report in a new viewer, with its first two tables pointed at DB_CRM.mdb beside
''' the executable; the load handler builds that path, and each click builds a fresh report.
''' </summary>
Public Class frmTest
    Inherits System.Windows.Forms.Form

    Dim path As String
    Dim rpt As CRIncomes
    Dim ds As DataSet
    Dim objCon As connect

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        bindreport()
        Dim MyForm As New frmReportViewer
        MyForm.Text = "Rental Management - " & Me.Text & " Report"
        MyForm.crv.ReportSource = rpt
        MyForm.Show()

    End Sub

    Private Function bindreport()

        rpt = New CRIncomes

        rpt.Database.Tables(0).Location = path
        rpt.Database.Tables(1).Location = path
    End Function

    Private Sub frmTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pathitem() As String
        path = Application.ExecutablePath
        pathitem = Split(path, "\")
        path = Nothing
        Dim cont As Integer
        ' Stops before the last element, dropping the executable name: "C:\App\x.exe" gives
        ' "C:\App\", then "C:\App\DB_CRM.mdb".
        For cont = 0 To (pathitem.GetUpperBound(0) - 1)
            path = path & pathitem(cont) & "\"
        Next
        path = path & "DB_CRM.mdb"
    End Sub
End Class
