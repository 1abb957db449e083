Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Tests.DialogDriver
Imports WWV

''' <summary>The settings: folder tab (W7), display tab (W8), frame tab and frame mode (W9), 終了 and キャンセル (W10), and what a close keeps (W11).</summary>
Public Class SettingTests
    Inherits WWVSession

    ''' <summary>
    ''' Queues the steps and opens the settings from the menu; PerformClick returns only once the
    ''' modal dialog and everything it opened have closed, so Pending must be zero by then. The
    ''' caller disposes the driver, which stops its timer.
    ''' </summary>
    Private Shared Function Setting(main As frmMain, ParamArray steps() As Func(Of Form, Action)) As DialogDriver
        Dim driver As New DialogDriver(steps)
        main.MenuItemSetting.PerformClick()
        Assert.Equal(0, driver.Pending)
        Return driver
    End Function

    Private Shared ReadOnly Frames As String = Path.Combine(Pictures, "frames")

    ''' <summary>A 100 x 80 frame without alpha, as a BMP is: red outside, a blue opening from (20, 10) to (79, 69).</summary>
    Private Shared Sub MakeFrame(name As String)
        Directory.CreateDirectory(Frames)
        Using frame As New Bitmap(100, 80, Imaging.PixelFormat.Format24bppRgb), g = Graphics.FromImage(frame)
            g.Clear(Color.Red)
            ' Red and blue are the colours frame mode is expected to find for the outside and for
            ' the opening, FrOutTC and FrInTC.
            g.FillRectangle(Brushes.Blue, 20, 10, 60, 60)
            frame.Save(Path.Combine(Frames, name), Imaging.ImageFormat.Bmp)
        End Using
    End Sub

    ''' <summary>The frame tab: frame mode, the frames folder opened with a double-click, that frame, colours found by themselves.</summary>
    Private Shared Sub ChooseFrame(f As frmSetting, name As String)
        f.rbtnFrame.Checked = True
        f.DirListBox1.Path = Pictures
        ' DirListBox lists subfolders by their full path, so Frames itself is an item; the
        ' double-click opens it, after which lboxFrame can select a frame by its name.
        f.DirListBox1.SelectedItem = Frames
        Raise(f.DirListBox1, "OnDoubleClick", EventArgs.Empty)
        f.lboxFrame.SelectedItem = name
        f.rbtnAuto.Checked = True
    End Sub

    Private Shared Function List(f As frmSetting) As String
        ' Each item becomes 1, or 0, by its tick, with the Pictures path shortened to P and items
        ' joined by |; a ticked Pictures line with the memo 旅行 reads 1,P, two tabs, 旅行.
        Return String.Join("|", f.CheckedListBox1.Items.Cast(Of String)().Select(Function(item, i) If(f.CheckedListBox1.GetItemChecked(i), "1,", "0,") & item.Replace(Pictures, "P")))
    End Function

    <Fact>
    Public Sub TheFolderTabRenamesEditsAndKeepsTheTrialLimits()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Dim listed As String = Nothing
        Dim memo As String = Nothing
        ' btnRegist and btnAdd are each refused with a message box during the trial; then the
        ' folder file is renamed and its first folder is edited with a new memo before btnOK.
        Setting(main,
            Click(Of frmSetting)("btnRegist", Sub(f)
                                                  listed = List(f)
                                                  memo = f.tboxMemo.Text
                                              End Sub), Answer(),
            Click(Of frmSetting)("btnAdd"), Answer(),
            Click(Of frmSetting)("btnRename"), Click(Of frmRename)("btnOK", Sub(f) f.tboxFileName.Text = "renamed"),
            Click(Of frmSetting)("btnEdit", Sub(f) f.CheckedListBox1.SelectedIndex = 0),
            Click(Of frmFolder)("btnOK", Sub(f)
                                              Assert.False(f.cboxSubFolder.Enabled)
                                              f.tboxMemo.Text = "花"
                                          End Sub),
            Click(Of frmSetting)("btnOK")).Dispose()
        ' During the trial only the first folder is read and a second file or folder is refused.
        Assert.Equal("1,P" & vbTab & vbTab & "旅行", listed)
        ' The memo box shows the folder file's memo line without its leading apostrophe.
        Assert.Equal("memo", memo)
        Assert.Equal({"現在トライアル版のため、１つのフォルダファイルのみ設定できます。", "現在トライアル版のため、１つのフォルダのみ設定できます。"}, Messages)
        Dim folders = Path.GetDirectoryName(FolderFile)
        ' Renaming moves the file: the old name is gone, and the new file keeps the memo line and
        ' the folder line with 花 after its two tabs, while Module1.FolderFile holds only the new
        ' name.
        Assert.False(File.Exists(FolderFile))
        Assert.Equal({"'memo", "1," & Pictures & vbTab & vbTab & "花"}, File.ReadAllLines(Path.Combine(folders, "renamed.txt")))
        Assert.Equal("renamed.txt", Module1.FolderFile)
        Leave(main)
    End Sub

    <Fact>
    Public Sub FolderFilesAndFoldersAreMadeAddedAndDeletedOnDisk()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Dim made = Path.Combine(Path.GetDirectoryName(FolderFile), "new.txt")
        Dim afterDelete As String() = Nothing
        Dim count As String = Nothing
        ' btnDelete2 with Yes deletes the folder file itself; btnRegist then makes new.txt over a
        ' file already on disk, More is added and deleted, Pictures is added, and btnDeleteAll
        ' with Yes empties the list before btnCancel.
        Setting(main,
            Click(Of frmSetting)("btnDelete2"), Answer("Yes"),
            Click(Of frmSetting)("btnRegist", Sub(f) File.WriteAllText(made, "'old")),
            Click(Of frmMakeFile)("btnOK", Sub(f) f.tboxFileName.Text = "new"), Answer("Yes"),
            Click(Of frmSetting)("btnAdd"), Click(Of frmFolder)("btnOK", Sub(f) f.DirListBox1.Path = More),
            Click(Of frmSetting)("btnDelete", Sub(f) f.CheckedListBox1.SelectedIndex = 0),
            Click(Of frmSetting)("btnAdd", Sub(f) afterDelete = File.ReadAllLines(made)),
            Click(Of frmFolder)("btnOK", Sub(f) f.DirListBox1.Path = Pictures),
            Click(Of frmSetting)("btnDeleteAll"), Answer("Yes"),
            Click(Of frmSetting)("btnCancel", Sub(f) count = f.lblFolderCount.Text)).Dispose()
        Assert.False(File.Exists(FolderFile))
        ' A name already on disk is written anew once 上書き is answered Yes.
        Assert.Equal({"'=== コメント ==="}, afterDelete)
        ' Adding and deleting reach the file as they happen: after the delete only the header is
        ' left, and after btnDeleteAll and btnCancel the Pictures line is still there.
        Assert.Equal({"'=== コメント ===", "1," & Pictures & vbTab & vbTab}, File.ReadAllLines(made))
        ' The folder count shown once btnDeleteAll has emptied the list.
        Assert.Equal("0", count)
        Leave(main)
    End Sub

    <Fact>
    Public Sub WithNoFolderTickedTheSettingsOpenUntilOneIs()
        ' A folder file without folders: a cancel opens the settings again, until one is added.
        File.WriteAllLines(FolderFile, {"'memo"})
        ' At the start the folder file has no folder: a message, the settings cancelled, the
        ' message again, then the settings with Pictures added and btnOK.
        Dim main = Start(True, Click(Of frmStart)("btnStart"), Answer(), Click(Of frmSetting)("btnCancel"), Answer(),
                         Click(Of frmSetting)("btnAdd"), Click(Of frmFolder)("btnOK", Sub(f) f.DirListBox1.Path = Pictures),
                         Click(Of frmSetting)("btnOK"))
        ' Unticking the only folder and pressing btnOK is refused with a message and the settings
        ' stay open, so the second step ticks it again.
        Setting(main, Click(Of frmSetting)("btnOK", Sub(f) f.CheckedListBox1.SetItemChecked(0, False)),
                Answer(), Click(Of frmSetting)("btnOK", Sub(f) f.CheckedListBox1.SetItemChecked(0, True))).Dispose()
        ' The driver for this call cleared Messages, so only the refusal from this call is in it.
        Assert.Equal({"フォルダ設定が未定です！"}, Messages)
        ' The tick is written back to the folder file.
        Assert.StartsWith("1,", FolderContent(0))
        WaitFor(Function() Shown = "b.png")
        Leave(main)
    End Sub

    <Fact>
    Public Sub TheFolderFileSkipsUntickedFoldersAndKeepsItsMemoLines()
        ' Two memo lines, an unticked Pictures and a ticked More: only c.gif and d.bmp from More
        ' come up.
        File.WriteAllLines(FolderFile, {"'first", "'second", "0," & Pictures, "1," & More})
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Assert.Equal("d.bmp", Shown)
        Assert.Equal("c.gif d.bmp d.bmp", String.Join(" ", {Keys.Enter, Keys.Enter, Keys.PageUp}.Select(Function(k)
                                                                                                       Press(main, k)
                                                                                                       Return Shown
                                                                                                   End Function)))
        Dim listed As String = Nothing
        Dim memo As String = Nothing
        Setting(main, Click(Of frmSetting)("btnCancel", Sub(f)
                                                           listed = List(f)
                                                           memo = f.tboxMemo.Text
                                                       End Sub)).Dispose()
        ' The list holds only the first folder line, as in the trial, with its tick off.
        Assert.Equal("0,P", listed)
        ' The two memo lines are joined with a line break and lose their apostrophes.
        Assert.Equal("first" & vbCrLf & "second", memo)
        Leave(main)
    End Sub

    <Fact>
    Public Sub TheDisplayTabSetsIntervalEndSizeAndPlace()
        SaveSetting("MelsaVel", "WWV", "ChngTimer", "5")
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Setting(main, Click(Of frmSetting)("btnOK", Sub(f)
                                                       ' As typing leaves it under Mono: Text typed, Value not yet changed.
                                                       f.numTimer.Text = "0"
                                                       ' Replay is the end mode before this change.
                                                       Assert.True(f.rbtnReplay.Checked)
                                                       f.rbtnFinish.Checked = True
                                                       f.rbtnOriginal.Checked = True
                                                       f.rbtnLowerRight.Checked = True
                                                   End Sub)).Dispose()
        ' 0 is brought within the box's minimum, one second; 終了する excludes 最初から繰返す.
        Assert.Equal(1000, main.ChangeTimer.Interval)
        Assert.True(Finish)
        Assert.False(Replay)
        ' At its own size in the lower right corner; the show is left before its end closes the program.
        WaitFor(Function() main.Text.EndsWith("b.png ( 100 % )"))
        ' b.png's 200 x 100 at 100 percent, plus the 8 and 27 pixels the window adds around it.
        Assert.Equal(New Size(200 + 8, 100 + 27), main.Size)
        ' The window's lower right corner meets the corner of the working area.
        Assert.Equal(New Point(SystemInformation.WorkingArea.Width - main.Width, SystemInformation.WorkingArea.Height - main.Height), main.Location)
        ' The next picture would be the end: replayed here, with an interval within the limits.
        Setting(main, Click(Of frmSetting)("btnOK", Sub(f)
                                                       f.numTimer.Text = "3"
                                                       f.rbtnReplay.Checked = True
                                                   End Sub)).Dispose()
        ' A Text of 3 gives 3 seconds, an Interval of 3000 milliseconds.
        Assert.Equal(3000, main.ChangeTimer.Interval)
        Leave(main)
    End Sub

    <Fact>
    Public Sub FrameModeDrawsThePictureInsideTheFramesOpening()
        MakeFrame("frame.bmp")
        ' b.png is made plain yellow, 200 x 100, so the centre of the opening can be checked for
        ' the picture's colour.
        Using yellow As New Bitmap(200, 100), g = Graphics.FromImage(yellow)
            g.Clear(Color.Yellow)
            yellow.Save(Path.Combine(Pictures, "b.png"), Imaging.ImageFormat.Png)
        End Using
        Dim background = Path.Combine(Pictures, "a.jpg")
        ' A background picture whose setting the cancelled picker at the end must leave as it is.
        SaveSetting("MelsaVel", "WWV", "FBackImage", background)
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Dim preview As Image = Nothing
        Setting(main, Click(Of frmSetting)("btnOK", Sub(f)
                                                       ChooseFrame(f, "frame.bmp")
                                                       preview = f.pboxFrame.Image
                                                   End Sub)).Dispose()
        Assert.NotNull(preview)
        ' Frame mode drops the window's border, and red, the frame's outside, becomes the
        ' transparency key.
        Assert.Equal(FormBorderStyle.None, main.FormBorderStyle)
        Assert.Equal(Color.Red.ToArgb(), FrOutTC.ToArgb())
        Assert.Equal(Color.Blue.ToArgb(), FrInTC.ToArgb())
        Assert.Equal(Color.Red.ToArgb(), main.TransparencyKey.ToArgb())
        ' The opening's width and height are its last pixel less its first: 79 − 20 = 59 and 69 −
        ' 10 = 59.
        Assert.Equal({20, 10, 59, 59}, {FrLeft, FrTop, FrWidth, FrHeight})
        ' b.png (200 x 100) is drawn within the opening, scaled to the picture: x 40 to 160, y 12.5 to 87.5.
        WaitFor(Function() Shown = "b.png" AndAlso FrInWidth > 0)
        main.Refresh()
        Assert.InRange(L, 40, 41)
        Assert.InRange(T, 12, 88)
        Assert.InRange(L + FrInWidth, 41, 160)
        Assert.InRange(T + FrInHeight, 13, 88)
        ' The opening shows the picture, not the frame's colour made white.
        Using shot As New Bitmap(main.ClientSize.Width, main.ClientSize.Height), g = Graphics.FromImage(shot)
            ' Paints main into a bitmap of its client size, so the pixel at the centre can be
            ' read.
            Raise(main, "OnPaint", New PaintEventArgs(g, main.ClientRectangle))
            Assert.Equal(Color.Yellow.ToArgb(), shot.GetPixel(shot.Width \ 2, shot.Height \ 2).ToArgb())
        End Using
        ' Opened again, the frame tab shows the frame chosen; a background picker cancelled keeps the picture.
        Dim chosen As String = Nothing
        Setting(main, Click(Of frmSetting)("btnCancel", Sub(f)
                                                           chosen = CStr(f.lboxFrame.SelectedItem)
                                                           ' Clicking the background preview opens a picker,
                                                           ' which the next step cancels through its
                                                           ' CancelButton.
                                                           Raise(f.pboxImage, "OnClick", EventArgs.Empty)
                                                       End Sub),
                Function(f) If(f.GetType().Name = "DialogForm", Sub() f.CancelButton.PerformClick(), CType(Nothing, Action))).Dispose()
        Assert.Equal("frame.bmp", chosen)
        Assert.Equal(background, FBackImage)
        Leave(main)
    End Sub

    <Fact>
    Public Sub AFrameGoneSinceTheLastCloseGivesWayToTheDefaultFrame()
        SaveSetting("MelsaVel", "WWV", "Frame", "Frame")
        SaveSetting("MelsaVel", "WWV", "FrameFolder", Frames)
        SaveSetting("MelsaVel", "WWV", "FrameFile", "gone.bmp")
        ' The missing-frame message comes before frmStart, so Answer is queued first.
        Dim main = Start(True, Answer(), Click(Of frmStart)("btnStart"))
        Assert.Contains("以前のフレームファイル： " & Frames & "\gone.bmp が見つかりません！", Messages)
        ' The next picture comes in the default frame, measured: its opening spans the whole 320 x 240 picture.
        Press(main, Keys.Enter)
        Assert.Equal("b.png", Shown)
        ' The fallback is the frames folder beside the program; backslashes become slashes so the
        ' comparison holds where paths use /.
        Assert.Equal(Path.Combine(Application.StartupPath, "frames"), FrameFolder.Replace("\"c, "/"c))
        ' 319 x 239 follows the same last-less-first rule as the 59 above, for an opening of 320 x
        ' 240.
        Assert.Equal({319, 239}, {FrWidth, FrHeight})
        Leave(main)
    End Sub

    <Fact(Explicit:=True)>
    Public Sub ChildChoosesRandomFramesAndCloses()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Setting(main, Click(Of frmSetting)("btnOK", Sub(f)
                                                       ChooseFrame(f, "one.bmp")
                                                       f.cboxRandomFrame.Checked = True
                                                   End Sub)).Dispose()
        Press(main, Keys.Escape)
    End Sub

    <Fact>
    Public Sub EveryRandomFrameComesUpAndTheListKeepsAcrossRestarts()
        MakeFrame("one.bmp")
        MakeFrame("two.bmp")
        ' The child runs as a separate program, so its close and the settings it leaves can be
        ' checked from here.
        RunChild(NameOf(ChildChoosesRandomFramesAndCloses))
        Dim list = Path.Combine(Application.StartupPath, "frames", "Frames.txt")
        ' The random list is kept in the frames folder beside the program, not under Pictures.
        Assert.Equal({"one.bmp", "two.bmp"}, File.ReadAllLines(list).OrderBy(Function(name) name))
        Dim main = Start(False, Click(Of frmStart)("btnStart"))
        Dim drawn As New HashSet(Of String)
        ' Twenty pictures make it all but certain that each of the two frames comes up.
        For i = 1 To 20
            Press(main, Keys.Enter)
            drawn.Add(FrameFile)
        Next
        Assert.Equal({"one.bmp", "two.bmp"}, drawn.OrderBy(Function(name) name))
        ' Removed so later tests don't start with a random list.
        File.Delete(list)
        Leave(main)
    End Sub

    <Fact(Explicit:=True)>
    Public Sub ChildEndsFromTheSettings()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        Setting(main, Click(Of frmSetting)("btnOK", Sub(f) f.rbtnFinish.Checked = True)).Dispose()
        Setting(main, Click(Of frmSetting)("btnEnd"))
    End Sub

    <Fact>
    Public Sub SettingsEndClosesTheProgramAndCancelChangesNothing()
        RunChild(NameOf(ChildEndsFromTheSettings))
        ' Ending from the settings left Frame saved as Std.
        Assert.Equal("Std", GetSetting("MelsaVel", "WWV", "Frame", ""))
        ' The end mode comes back; a long interval keeps the show from ending, and closing, this run.
        SaveSetting("MelsaVel", "WWV", "ChngTimer", "10")
        Dim main = Start(False, Click(Of frmStart)("btnStart"))
        ' The finish mode the child saved comes back on this start.
        Assert.True(Finish)
        Assert.False(Ask)
        Setting(main, Click(Of frmSetting)("btnCancel", Sub(f)
                                                           f.numTimer.Text = "7"
                                                           f.rbtnNone.Checked = True
                                                       End Sub)).Dispose()
        ' btnCancel discards the new interval and frame choice: the saved 10 seconds, Std and the
        ' sizable border stay.
        Assert.Equal(10000, main.ChangeTimer.Interval)
        Assert.Equal("Std", Frame)
        Assert.Equal(FormBorderStyle.Sizable, main.FormBorderStyle)
        Leave(main)
    End Sub

    <Fact(Explicit:=True)>
    Public Sub ChildResizesMovesAndCloses()
        Dim main = Start(True, Click(Of frmStart)("btnStart"))
        ' Up makes the width 1.1 times as wide; the move and menuGoNext give the next start a
        ' place and a picture to restore.
        Press(main, Keys.Up)
        main.Location = New Point(123, 45)
        main.menuGoNext.PerformClick()
        Press(main, Keys.Escape)
    End Sub

    <Fact>
    Public Sub TheNextStartRestoresSizePlaceAndFolder()
        RunChild(NameOf(ChildResizesMovesAndCloses))
        Dim width = CInt(GetSetting("MelsaVel", "WWV", "Width", "0"))
        ' From a width of 350, CInt(385.0) is 385.
        Assert.Equal(CInt(350 * 1.1), width)
        Dim main = Start(False, Click(Of frmStart)("btnStart"))
        Assert.Equal(width, main.Width)
        Assert.Equal(New Point(123, 45), main.Location)
        ' The show resumes on d.bmp, the picture menuGoNext brought up in the child.
        Assert.Equal("d.bmp", Shown)
        Leave(main)
    End Sub

End Class
