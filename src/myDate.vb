''' <summary>
''' Builds a date from its month, day and year, given as numbers or as their text.
''' </summary>
Module myDate
    Public Function _date(ByVal month As Object, ByVal day As Object, ByVal year As Object) As Date
        Return New Date(CInt(year), CInt(month), CInt(day))
    End Function
End Module
