' Captions and messages from Strings.txt, and Help > About.
Public Class CaptionTests
    <Fact>
    Public Sub StringsTxtReplacesACaption()
        Dim file As String = IO.Path.Combine(Folder, "Strings.txt")
        ' Kept whole so Finally writes it back even if loading or the assertion throws.
        Dim original As String = IO.File.ReadAllText(file)
        Try
            IO.File.AppendAllText(file, "btnFind~Search" & vbLf)
            Using form As New Partner
                form.LoadResource()
                Assert.Equal("Search", form.btnFind.Text)
            End Using
        Finally
            IO.File.WriteAllText(file, original)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersion()
        FreshDatabase()
        Shown.Clear()
        Using main As New Form1
            ' Queued before the click, since the About box is modal and blocks; Shown, cleared
            ' above, must then hold only its text.
            Answer(Ok)
            Handle(main, "miAbout_Click")
        End Using
        Assert.Equal("RentalManagement 1.0.0.0", Shown.Single())
    End Sub
End Class
