Imports SoldeDex

Public Class LicenceKeyCheckTests

    <Fact>
    Public Sub RefusesKeysTooShortOrWithWrongCheckDigits()
        Dim check As New LicenceKeyCheck
        Assert.False(check.Check("ABC23", "WWV"))             ' under 7 characters
        Assert.False(check.Check("ABCDEF234", "WWV"))         ' under 12 characters
        Assert.False(check.Check("222222222222", "WWV"))      ' 12 characters, check digits don't hold
    End Sub

End Class
