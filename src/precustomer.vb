''' <summary>
''' Ok closes this dialog with DialogResult.Yes, not OK.
''' </summary>
Public Class precustomer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
