Imports System.IO
Imports Tests.DialogDriver
Imports WWV

''' <summary>
''' WWV started as frmMain.Main starts it, behind the trial that the welcome dialog's 試用 begins,
''' with pictures and a folder file of the test's own. Closing the program ends its process, so
''' a close is tried in a child run of this test program (RunChild), which that close ends.
''' </summary>
Public MustInherit Class WWVSession
    Implements IDisposable

    Protected Shared ReadOnly Pictures As String = Path.Combine(Path.GetTempPath(), "wwv-tests")
    Private Shared ReadOnly Started As New List(Of frmMain)
    Protected Shared ReadOnly More As String = Path.Combine(Pictures, "more")
    Protected Shared ReadOnly FolderFile As String = Path.Combine(Application.StartupPath, "folders", "Folder.txt")

    Public Sub New()
        If Environment.GetEnvironmentVariable("WWV_CHILD") = "1" Then Return
        Clean()
        Directory.CreateDirectory(Path.GetDirectoryName(FolderFile))
        Directory.CreateDirectory(Pictures)
        Directory.CreateDirectory(More)
        Using a As New Bitmap(80, 60), b As New Bitmap(200, 100), c As New Bitmap(60, 120), d As New Bitmap(100, 50)
            a.Save(Path.Combine(Pictures, "a.jpg"), Imaging.ImageFormat.Jpeg)
            b.Save(Path.Combine(Pictures, "b.png"), Imaging.ImageFormat.Png)
            c.Save(Path.Combine(More, "c.gif"), Imaging.ImageFormat.Gif)
            d.Save(Path.Combine(More, "d.bmp"), Imaging.ImageFormat.Bmp)
        End Using
        File.WriteAllText(Path.Combine(Pictures, "a.txt"), "赤い花" & vbCrLf)
        File.WriteAllLines(FolderFile, {"'memo", "1," & Pictures & vbTab & vbTab & "旅行", "1," & More})
        ' What a new process would start with: the fields that no setting restores.
        Finish = False : Ask = False : Pause = False : OldImage = False : Ending = False : Canceled = False
        ReDim OldImageFile(6) : OldImageCountR = 0 : ReDim FolderContent(3000)
        JPG = False : BMP = False : PNG = False : GIF = False : ImageFile = "" : FrInWidth = 0
        SaveSetting("MelsaVel", "WWV", "ChngTimer", "1")
    End Sub

    Private Shared Sub Clean()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\MelsaVel", False)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\MelsaVel", False)
        If Directory.Exists(Pictures) Then Directory.Delete(Pictures, True)
        If Directory.Exists(Path.GetDirectoryName(FolderFile)) Then Directory.Delete(Path.GetDirectoryName(FolderFile), True)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Environment.GetEnvironmentVariable("WWV_CHILD") = "1" Then Return
        For Each main In Started
            Leave(main)
        Next
        Started.Clear()
        Clean()
    End Sub

    ''' <summary>Starts frmMain; the first start's dialogs (試用, the trial notice) come before the steps given.</summary>
    Protected Shared Function Start(firstStart As Boolean, ParamArray steps() As Func(Of Form, Action)) As frmMain
        Dim answers As New List(Of Func(Of Form, Action))
        answers.Add(If(firstStart, Click(Of SoldeDex.frmWelcome)("btnTrial"), Click(Of SoldeDex.frmTrial)("btnOK")))
        answers.Add(Answer())
        answers.AddRange(steps)
        Dim main As New frmMain
        Using driver As New DialogDriver(answers.ToArray())
            main.Show()
            Assert.Equal(0, driver.Pending)
            Assert.Empty(driver.Unanswered)
        End Using
        WaitFor(Function() main.Text.EndsWith(" %)") OrElse main.Text.EndsWith(" % )") OrElse FrInWidth > 0) ' painted once, framed or not
        Started.Add(main)
        Return main
    End Function

    ''' <summary>Runs the program's messages until done() holds, for ten seconds at most.</summary>
    Protected Shared Sub WaitFor(done As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(10)
        Do Until done() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(done())
    End Sub

    ''' <summary>Calls one of the show's own input handlers (OnKeyDown, OnMouseDown, ...), as Windows does.</summary>
    Protected Shared Sub Raise(main As Control, handler As String, args As EventArgs)
        main.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {args})
    End Sub

    Protected Shared Sub Press(main As frmMain, key As Keys)
        Raise(main, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>The picture shown, by its file name.</summary>
    Protected Shared ReadOnly Property Shown As String
        Get
            Return Path.GetFileName(ImageFile.Replace("\"c, "/"c))
        End Get
    End Property

    ''' <summary>Leaves the show without its close, which would end this process.</summary>
    Protected Shared Sub Leave(main As frmMain)
        main.ChangeTimer.Stop()
        main.Dispose()
    End Sub

    ''' <summary>Runs the explicit test of that name in a child process, whose close ends it.</summary>
    Protected Sub RunChild(testName As String)
        Dim start As New ProcessStartInfo("mono", "Tests.exe -noColor -explicit only -method " & Me.GetType().FullName & "." & testName)
        start.WorkingDirectory = Application.StartupPath
        start.UseShellExecute = False
        start.EnvironmentVariables("WWV_CHILD") = "1"
        Using child As Process = Process.Start(start)
            Assert.True(child.WaitForExit(60000))
        End Using
    End Sub

End Class
