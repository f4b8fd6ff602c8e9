''' <summary>
''' Checks the converter that PasswordLength's TypeConverter attribute selects. It parses "6, 12"
''' into Min 6 and Max 12 and formats them back to the same text. It rejects one number, empty text
''' or a non-number with an ArgumentException that names the text.
''' </summary>
Public Class PasswordLengthTests
    Private ReadOnly converter As TypeConverter = TypeDescriptor.GetConverter(GetType(PasswordLength))

    <Fact>
    Public Sub ConvertsToAndFromMinMaxText()
        Dim length As PasswordLength = converter.ConvertFrom("6, 12")
        Assert.Equal(6, length.Min)
        Assert.Equal(12, length.Max)
        Assert.Equal("6, 12", converter.ConvertTo(length, GetType(String)))
    End Sub

    <Theory>
    <InlineData("6")>
    <InlineData("")>
    <InlineData("6, twelve")>
    Public Sub RejectsTextThatIsNotTwoNumbers(text As String)
        Dim e = Assert.Throws(Of ArgumentException)(Function() converter.ConvertFrom(text))
        Assert.Equal("Can not convert '" & text & "' to type PasswordLength", e.Message)
    End Sub
End Class
