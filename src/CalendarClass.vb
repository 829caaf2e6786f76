' Shows a myCalendar dialog in setdate and keeps its Label1 text, which getdate later returns.
Imports System.Windows.Forms

Public Class CalendarClass
    Private mydate As String
    Public Function getdate() As String
        Return mydate
    End Function

    Public Function setdate() As Object
        Dim mybox As New myCalendar
        mybox.ShowDialog()
        mydate = mybox.Label1.Text
        mybox.Dispose()
    End Function
End Class
