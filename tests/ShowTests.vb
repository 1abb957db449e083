Imports System.IO
Imports Tests.DialogDriver
Imports WWV

''' <summary>The start (W1) and the show (W2).</summary>
Public Class ShowTests
    Inherits WWVSession

    <Fact>
    Public Sub PicturesComeInTurnWithTheirMemos()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        ' The title starts with the Pictures folder path, a backslash, then a.jpg and " (".
        WaitFor(Function() main.Text.StartsWith(Path.Combine(Pictures, "").TrimEnd("/"c) & "\a.jpg ("))
        ' The tooltip shows the memo from a.txt, the text file named like the picture.
        Assert.Equal("赤い花", main.ToolTip1.GetToolTip(main))
        WaitFor(Function() main.Text.Contains("b.png ("))
        ' b.png has no memo file, so its tooltip ends with its own name.
        Assert.EndsWith("b.png", main.ToolTip1.GetToolTip(main))
        Leave(main)
    End Sub

    ''' <summary>
    ''' Runs only as a child run through RunChild, because Close ends the process.
    ''' </summary>
    <Fact(Explicit:=True)>
    Public Sub ChildTicksNotAgainAndCloses()
        Dim main = Start(True, Click(Of frmStart)("btnStart", Sub(f) CType(Find(f, "cboxSkipWelcome"), CheckBox).Checked = True))
        main.Close()
    End Sub

    <Fact>
    Public Sub TheStartScreenShowsUntilNotAgainIsTicked()
        RunChild(NameOf(ChildTicksNotAgainAndCloses))
        ' The child's tick is kept, so the start screen is skipped and no frmStart opens.
        Dim main = Start(False)
        Assert.False(Application.OpenForms.OfType(Of frmStart).Any())
        Assert.Contains("a.jpg", main.Text)
        Leave(main)
    End Sub

End Class
