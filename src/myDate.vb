''' <summary>
''' Builds a date from its month, day and year, given as numbers or as their text. A day past the
''' month's end rolls over, as DateSerial does (29 February of a planner label in a year without it).
''' </summary>
Module myDate
    Public Function _date(ByVal month As Object, ByVal day As Object, ByVal year As Object) As Date
        Return DateSerial(year, month, day)
    End Function
End Module
