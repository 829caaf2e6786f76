''' <summary>
''' Checks text input: isRational accepts only digits with at most one decimal point and a value not
''' above dblvalue, and isValidName accepts nonempty letters and whitespace.
''' </summary>
Module CheckInput
  Public Function isRational(ByVal strInput As String, ByVal dblvalue As Double) As Boolean
    Dim myChar As Char
    Dim intCount As Integer = 0

    For intCount3 As Integer = 0 To CType(strInput.Length - 1, Int32)
      myChar = CType(strInput.Substring(intCount3), Char)
      ' A second point reaches the digit test and fails, so "1.2.3" is rejected.
      If myChar = "." And intCount = 0 Then
        intCount += 1
      Else
        If Char.IsDigit(myChar) = False Then
          isRational = False
          Exit Function
        End If
      End If
    Next
    If Val(strInput) > dblvalue Then
      isRational = False
      Exit Function
    End If
    isRational = True
  End Function

  Public Function isValidName(ByVal strInput As String) As Boolean
    Dim myChar As Char
    For intCount As Integer = 0 To CType(strInput.Length - 1, Int32)
      myChar = CType(strInput.Substring(intCount), Char)
      If Char.IsLetter(myChar) = False And Char.IsWhiteSpace(myChar) = False Then
        isValidName = False
        Exit Function
      End If
    Next
    ' Empty input leaves the function's default False.
    If strInput.Length > 0 Then
      isValidName = True
    End If
  End Function

End Module
