Imports System.IO
Imports Tests.DialogDriver
Imports WWV

''' <summary>The show's keys (W4), mouse (W5), menu (W6), its end (W3) and the history it keeps.</summary>
Public Class ControlTests
    Inherits WWVSession

    ''' <summary>
    ''' Presses each key in turn and notes the picture name shown after it, so one space-separated
    ''' string checks a whole sequence; every key adds a name, even one that leaves the picture as
    ''' it was.
    ''' </summary>
    Private Function Walk(main As frmMain, ParamArray keys() As Keys) As String
        Dim seen As New List(Of String)
        For Each k In keys
            Press(main, k)
            seen.Add(Shown)
        Next
        Return String.Join(" ", seen)
    End Function

    <Fact>
    Public Sub KeysPauseResizeAndWalkThePictures()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Assert.Equal("a.jpg", Shown)
        ' Space while the show runs pauses it, and the stopped ChangeTimer confirms the pause.
        Press(main, Keys.Space)
        Assert.True(Pause)
        Assert.False(main.ChangeTimer.Enabled)
        Dim w = main.Width
        ' Up widens by a tenth and Down narrows the new width by a tenth, each rounded by CInt, so
        ' they don't cancel out: from 350, Up gives 385 and Down gives CInt(346.5), which rounds
        ' to even, 346.
        Press(main, Keys.Up)
        Assert.Equal(CInt(w * 1.1), main.Width)
        Press(main, Keys.Down)
        Assert.Equal(CInt(CInt(w * 1.1) * 0.9), main.Width)
        Assert.Equal("b.png a.jpg b.png d.bmp b.png d.bmp a.jpg d.bmp c.gif a.jpg d.bmp",
                     Walk(main, Keys.Space, Keys.Left, Keys.Right, Keys.Right, Keys.Back, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Enter, Keys.Subtract, Keys.Add))
        ' The first Space of the walk resumed the show, so the timer runs again.
        Assert.True(main.ChangeTimer.Enabled)
        Leave(main)
    End Sub

    <Fact>
    Public Sub TheHistoryStepsBackToItsOldestAndForwardToItsNewest()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        ' Seven pictures wrap the six-place history: a b d c a b d, newest first in slot 0.
        Walk(main, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter)
        ' Pausing on the seventh picture, d.bmp, keeps the steps below from moving the show on.
        Press(main, Keys.Space)
        ' Back from d.bmp the history gives b a c d b, and the sixth Left stays on b.png, the
        ' oldest of the six kept; Right then runs the other way and stays on d.bmp, the newest.
        Assert.Equal("b.png a.jpg c.gif d.bmp b.png b.png", Walk(main, Keys.Left, Keys.Left, Keys.Left, Keys.Left, Keys.Left, Keys.Left))
        Assert.Equal("d.bmp c.gif a.jpg b.png d.bmp d.bmp", Walk(main, Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Right, Keys.Right))
        Assert.True(Pause)
        Leave(main)
    End Sub

    <Fact>
    Public Sub ResumingAfterStepsBackShowsTheNewestPicture()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Press(main, Keys.Enter)
        ' Before the history wraps, with Space and with Enter while paused.
        Assert.Equal("b.png a.jpg b.png b.png", Walk(main, Keys.Space, Keys.Left, Keys.Right, Keys.Space))
        ' Space pauses on b.png, and Enter while paused resumes on the newest picture, b.png
        ' again, rather than bringing a new one.
        Assert.Equal("b.png b.png", Walk(main, Keys.Space, Keys.Enter))
        Assert.True(main.Visible)
        Assert.False(Pause)
        Leave(main)
    End Sub

    <Fact>
    Public Sub AClickPausesOrGoesOnADragMovesAndTheWheelResizes()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        ' A press and a release at one point count as a click, which toggles Pause; the second
        ' click resumes and brings the next picture.
        Raise(main, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(main, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Assert.True(Pause)
        Raise(main, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(main, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Assert.False(Pause)
        Assert.Equal("b.png", Shown)
        Dim left = main.Left
        ' A drag from x 10 to x 40 moves the window by the 30 pixels between and isn't taken as a
        ' click, so Pause stays off.
        Raise(main, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(main, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 1, 40, 10, 0))
        Raise(main, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 10, 0))
        Assert.Equal(left + 30, main.Left)
        Assert.False(Pause)
        Dim w = main.Width
        ' A wheel delta of 120 widens the window by 120 pixels.
        Raise(main, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
        Assert.Equal(w + 120, main.Width)
        Leave(main)
    End Sub

    <Fact>
    Public Sub TheMenuRestartsChangesFolderWritesAMemoAndAsksAgain()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        main.menuGoNext.PerformClick()
        Assert.Equal("d.bmp", Shown)
        main.menuGoBack.PerformClick()
        Assert.Equal("a.jpg", Shown)
        Press(main, Keys.Right)
        main.MenuItemFirst.PerformClick()
        Assert.Equal("a.jpg", Shown)
        Press(main, Keys.Right)
        ' The driver takes the four dialogs in the order the menu items below open them: the memo
        ' form, the version message box, the trial notice and the settings.
        Using driver As New DialogDriver(Click(Of frmMakeMemo)("btnOK", Sub(f) f.tboxMemo.Text = "青い空"),
                                         Answer(), Click(Of SoldeDex.frmTrial)("btnOK"),
                                         Click(Of frmSetting)("btnCancel"))
            main.menuMakeMemo.PerformClick()
            main.MenuItemVersion.PerformClick()
            main.menuCheckLicence.PerformClick()
            main.MenuItemSetting.PerformClick()
            Assert.Equal(0, driver.Pending)
        End Using
        ' The memo for b.png, shown after the last Right, is written to b.txt beside it and
        ' becomes the window's tooltip.
        Assert.Equal("青い空", File.ReadAllText(Path.Combine(Pictures, "b.txt")).TrimEnd())
        Assert.Equal("青い空", main.ToolTip1.GetToolTip(main))
        Assert.Equal("わくわくビュー" & vbCrLf & "Version 2.1.1", Messages(0))
        Assert.True(Trial)
        ' オンラインサポート hands its page to the desktop's opener (tests/run.sh puts a stand-in on PATH).
        main.menuSupport.PerformClick()
        WaitFor(Function() File.Exists(Path.Combine(Pictures, "opened.txt")))
        Assert.Equal("http://www.support.example/home.html", File.ReadAllText(Path.Combine(Pictures, "opened.txt")).Trim())
        Leave(main)
    End Sub

    <Fact>
    Public Sub AtTheEndTheShowAsksAndPlaysAgainOrOpensTheSettings()
        ' One folder with a picture of each kind, so that the last scan leaves Dir() with nothing to go on.
        Dim all = Path.Combine(Pictures, "all")
        Directory.CreateDirectory(all)
        For Each picture In {Path.Combine(Pictures, "a.jpg"), Path.Combine(Pictures, "b.png"), Path.Combine(More, "c.gif"), Path.Combine(More, "d.bmp")}
            File.Copy(picture, Path.Combine(all, Path.GetFileName(picture)))
        Next
        File.WriteAllLines(FolderFile, {"1," & all})
        SaveSetting("MelsaVel", "WWV", "Replay", "False")
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        ' With Replay saved as False, the show starts in the mode that asks at the end.
        Assert.True(Ask)
        Using driver As New DialogDriver(Click(Of frmEnding)("btnReplay"), Click(Of frmEnding)("btnSetting"), Click(Of frmSetting)("btnCancel"))
            Assert.Equal("d.bmp b.png c.gif a.jpg d.bmp b.png c.gif", Walk(main, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter, Keys.Enter))
            ' Two steps left means frmEnding has come once, when the fourth Enter went past the
            ' last of the four pictures, and its replay began again at a.jpg.
            Assert.Equal(2, driver.Pending)
            ' The eighth Enter reaches the end again; btnSetting there opens the settings, which
            ' are cancelled.
            Press(main, Keys.Enter)
            Assert.Equal(0, driver.Pending)
        End Using
        ' After the settings the show goes on from the first picture, in sight.
        WaitFor(Function() Shown = "a.jpg" AndAlso main.Visible)
        Leave(main)
    End Sub

End Class
