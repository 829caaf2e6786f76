''' <summary>
''' Select closes this dialog with DialogResult.Yes, not OK, so callers must test for Yes.
''' </summary>
Public Class prebookingSelect

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub prebookingSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResource()
    End Sub

    ''' <summary>
    ''' Replaces the title and button captions with entries from Strings.resources; when that file
    ''' is absent the designer captions stay.
    ''' </summary>
    Public Function LoadResource()
        Dim Flag As Integer
        Dim dicEnumerator As System.Collections.IDictionaryEnumerator
        Dim dicItem As System.Collections.DictionaryEntry
        Dim key As String
        Dim rr As System.Resources.ResourceReader

        Flag = TextToResource.Read("Strings")
        If System.IO.File.Exists("Strings.resources") = True Then
            rr = New System.Resources.ResourceReader("Strings.resources")
            'read the items into a dictionary enumerator
            dicEnumerator = rr.GetEnumerator()
            'loop through the items and apply them to the controls
            For Each dicItem In rr
                ' Upper-casing makes key matching case-insensitive; keys for other forms or
                ' controls fall through unchanged.
                key = dicItem.Key.ToString.ToUpper

                Select Case key
                    Case "PREBOOKINGSELECT"
                        Me.Text = dicItem.Value.ToString
                    Case "BTNSELECT"
                        btnSelect.Text = dicItem.Value.ToString
                    Case "BTNCANCEL"
                        btnCancel.Text = dicItem.Value.ToString
                End Select
            Next

            ' Close the reader
            rr.Close()
        End If
    End Function

End Class
