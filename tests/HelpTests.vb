Imports System.IO
Imports Tests.DialogDriver
Imports WWV

''' <summary>ヘルプ, from the menu and from the settings, hands WWV.chm to the shell's opener.</summary>
Public Class HelpTests
    Inherits WWVSession

    <Fact>
    Public Sub BothHelpsOpenTheCompiledHelpBesideTheProgram()
        ' tests/run.sh puts a stand-in for the desktop's opener on PATH, which notes the files it is given.
        Dim opened As String = Path.Combine(Pictures, "opened.txt")
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        main.MenuItemHelp.PerformClick()
        Using driver As New DialogDriver(Click(Of frmSetting)("btnHelp"), Click(Of frmSetting)("btnCancel"))
            main.MenuItemSetting.PerformClick()
        End Using
        WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = 2)
        Leave(main)
        For Each chm In File.ReadAllLines(opened)
            Assert.Equal(Path.Combine(Application.StartupPath, "WWV.chm"), chm)
            Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(chm), 0, 4))
        Next
    End Sub

End Class
