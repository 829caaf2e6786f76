''' <summary>
''' Date-picking dialog: a month of day buttons with the previous and next month. Label1 holds the
''' picked date as short date text, and picking a day closes the dialog with DialogResult.Yes.
''' (Mono's MonthCalendar draws no day numbers with this libgdiplus, so the month is drawn here.)
''' </summary>
Public Class myCalendar
    Inherits System.Windows.Forms.Form

    Public Label1 As New Label
    Private lblMonth As New Label
    Private WithEvents btnPrev As New Button
    Private WithEvents btnNext As New Button
    Private days(41) As Button
    Private shown As New Date(Date.Today.Year, Date.Today.Month, 1)

    Public Sub New()
        MyBase.New()
        Text = "Calendar"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(7 * 32, 8 * 26 + 23)
        btnPrev.SetBounds(0, 0, 32, 24)
        btnPrev.Text = "<"
        btnNext.SetBounds(6 * 32, 0, 32, 24)
        btnNext.Text = ">"
        lblMonth.SetBounds(32, 0, 5 * 32, 24)
        lblMonth.TextAlign = ContentAlignment.MiddleCenter
        Label1.SetBounds(0, 8 * 26, 7 * 32, 23)
        Label1.Text = Date.Today.ToShortDateString()
        Controls.AddRange(New Control() {btnPrev, btnNext, lblMonth, Label1})
        For n As Integer = 0 To 6
            Controls.Add(New Label With {.Bounds = New Rectangle(n * 32, 26, 32, 24), .TextAlign = ContentAlignment.MiddleCenter,
                                         .Text = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortestDayNames(n)})
        Next
        For n As Integer = 0 To 41
            days(n) = New Button With {.Bounds = New Rectangle((n Mod 7) * 32, (n \ 7 + 2) * 26, 32, 24)}
            AddHandler days(n).Click, AddressOf day_Click
            Controls.Add(days(n))
        Next
        ShowMonth()
    End Sub

    Private Sub ShowMonth()
        lblMonth.Text = shown.ToString("MMMM yyyy")
        For n As Integer = 0 To 41
            Dim day As Date = shown.AddDays(n - shown.DayOfWeek)
            days(n).Tag = day
            days(n).Text = day.Day.ToString()
            days(n).Visible = day.Month = shown.Month
        Next
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrev.Click
        shown = shown.AddMonths(-1)
        ShowMonth()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        shown = shown.AddMonths(1)
        ShowMonth()
    End Sub

    Private Sub day_Click(ByVal sender As Object, ByVal e As EventArgs)
        Label1.Text = CType(sender.Tag, Date).ToShortDateString()
        DialogResult = DialogResult.Yes
    End Sub
End Class
