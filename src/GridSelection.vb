Module GridSelection
    ''' <summary>
    ''' Unselects the rows of the grid's current DataSource. Call it before the grid gets a new
    ''' DataSource: Mono's DataGrid keeps the numbers of rows chosen by their header, and a click
    ''' on a grid with fewer rows then throws.
    ''' </summary>
    Public Sub UnSelectRows(ByVal grid As DataGrid)
        If grid.DataSource Is Nothing Then Exit Sub
        For row As Integer = 0 To CType(grid.DataSource, DataTable).Rows.Count - 1
            grid.UnSelect(row)
        Next
    End Sub
End Module
