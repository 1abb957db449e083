Imports SoldeDex

Public Class RegistryTests

    <Fact>
    Public Sub CreatesWritesReadsAndChecksAKeyOfItsOwn()
        Dim reg As New clsRegistry
        Try
            Assert.False(reg.CheckRegKey("SoldeDexTests\Own"))
            ' Under a key that doesn't exist ReadRegKey gives an empty string; a missing value
            ' under a key that does exist gives Nothing instead.
            Assert.Equal("", reg.ReadRegKey("SoldeDexTests\Own\Value"))
            Assert.True(reg.CreateRegKey("SoldeDexTests\Own\Value", "first"))
            Assert.True(reg.CheckRegKey("SoldeDexTests\Own"))
            Assert.Equal("first", reg.ReadRegKey("SoldeDexTests\Own\Value"))
            ' WriteRegKey returns the value it wrote.
            Assert.Equal("second", reg.WriteRegKey("SoldeDexTests\Own\Value", "second"))
            Assert.Equal("second", reg.ReadRegKey("SoldeDexTests\Own\Value"))
            Assert.Null(reg.ReadRegKey("SoldeDexTests\Own\Missing"))
        Finally
            ' Removes the test's key even when an assertion fails.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\SoldeDexTests", False)
        End Try
    End Sub

End Class
