''' <summary>
''' Date-picking dialog. Label1 holds the picked date as short date text, and picking a date closes
''' the dialog with DialogResult.Yes.
''' </summary>
Public Class myCalendar
    Inherits System.Windows.Forms.Form

    Public WithEvents Calendar1 As New MonthCalendar
    Public Label1 As New Label

    Public Sub New()
        MyBase.New()
        Text = "Calendar"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        Label1.Dock = DockStyle.Bottom
        Label1.Text = Date.Today.ToShortDateString()
        Calendar1.Dock = DockStyle.Fill
        Calendar1.MaxSelectionCount = 1
        ' Under Mono the default font (DejaVu Sans) is taller than a day cell and the days are not drawn.
        Calendar1.Font = New Font("Arial", 8.25F)
        Controls.Add(Calendar1)
        Controls.Add(Label1)
        ClientSize = New Size(Calendar1.SingleMonthSize.Width, Calendar1.SingleMonthSize.Height + 23)
    End Sub

    Private Sub Calendar1_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles Calendar1.DateSelected
        Label1.Text = e.Start.ToShortDateString()
        DialogResult = DialogResult.Yes
    End Sub
End Class
