' CheckInput gates the vehicle, partner and configuration saves.
Public Class CheckInputTests
    <Fact>
    Public Sub IsRationalAcceptsDigitsAndOneDotUpToTheLimit()
        Assert.True(CheckInput.isRational("12.5", 100))
        Assert.True(CheckInput.isRational("100", 100))
        ' 100.5 fails though its characters are valid, because it is above the limit of 100, while
        ' 100 itself passes.
        Assert.False(CheckInput.isRational("100.5", 100))
        Assert.False(CheckInput.isRational("1.2.3", 100))
        Assert.False(CheckInput.isRational("12a", 100))
        ' A minus sign is not a digit or dot, so negatives fail.
        Assert.False(CheckInput.isRational("-5", 100))
    End Sub

    <Fact>
    Public Sub IsValidNameTakesLettersAndSpacesOnly()
        Assert.True(CheckInput.isValidName("John Smith"))
        Assert.False(CheckInput.isValidName("R2D2"))
        Assert.False(CheckInput.isValidName(""))
    End Sub
End Class
