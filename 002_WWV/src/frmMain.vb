' Runs a timed slide show of the pictures in a list of folders. Each picture is drawn scaled into
' the window and, in "Frame" mode, composited inside a frame bitmap whose key colours make the
' window's shape see-through. OnLoad restores the settings, reads the folder list and calls
' GetImageFile, which starts a Dir() enumeration for one extension in one folder entry; each
' ChangeTimer tick then takes the next Dir() result and falls back to GetImageFile when the
' pattern runs out. Keys, mouse clicks and menu items reuse these two routines, and every shown
' path goes into the OldImageFile history that the arrow keys walk. OnPaint loads the current
' ImageFile, sizes and places the window and draws it, while frmMain_Closed writes the settings
' back and ends the process. All of them share state such as FolderContent, FolderIndex, PicPath,
' ImageFile, the JPG/BMP/PNG/GIF flags and Pause.
Option Strict On
Option Explicit On 
Imports SoldeDex
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Mono's ToolTip shows nothing on a form without an active child control unless ShowAlways is set.
        If Environment.OSVersion.Platform = PlatformID.Unix Then ToolTip1.ShowAlways = True

    End Sub

    ''' <summary>
    ''' XS and YS hold the client point pressed in OnMouseDown, and FormT and FormL the window
    ''' position at that press, which OnMouseUp compares to tell a drag from a click; Moving is set
    ''' once OnMouseMove has shifted the window.
    ''' </summary>
    Dim XS As Integer, YS As Integer
    Dim FormT As Integer, FormL As Integer
    Dim Moving As Boolean

    ''' <summary>
    ''' dImage receives the picture loaded on each paint and is disposed at the end of it; OnPaint
    ''' takes the picture's size from dImage.
    ''' </summary>
    Protected dImage As System.Drawing.Image
    Protected dImage2 As System.Drawing.Image
    ''' <summary>
    ''' MD is True while the left button is held; OnMouseMove drags the window only then, and
    ''' OnMouseUp and OnMouseLeave clear it.
    ''' </summary>
    Private Drag As Boolean
    Private MD As Boolean
    ''' <summary>
    ''' FrameBmp is the current frame picture with its FrInTC pixels made transparent; OnPaint skips
    ''' framing while it is Nothing. BackBmp is the off-screen canvas that is built and disposed on
    ''' each framed paint.
    ''' </summary>
    Private FrameBmp As Bitmap
    Private BackBmp As Bitmap
    Private DataBmp As Bitmap
    Private WBmp As Bitmap
    ''' <summary>
    ''' Graphics over BackBmp, valid only inside one framed paint.
    ''' </summary>
    Public bg As Graphics

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread; the whole program runs in
    ''' this form's message loop until frmMain_Closed ends it with End.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()

        Application.Run(New frmMain)

    End Sub

    ''' <summary>
    ''' Runs before the form first appears. It checks the licence, restores every setting with
    ''' GetSetting defaults, prepares the frame and background, reads the folder list and shows the
    ''' first picture. Visible stays False throughout, so the window does not flash at its stored
    ''' size before OnPaint fits it to the first picture.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim Licence As New clsLicence
        Dim i As Integer
        Dim frmS As New frmSetting

        Licence.Manufacture = "MelsaVel"
        Licence.AppName = "WWV"
        Licence.AppNameForUser = "わくわくビュー"
        ' Check fills Licenced and Trial; with neither, the process stops at once with End, before
        ' any setting is read.
        Licence.Check()
        Licenced = Licence.Licenced
        Trial = Licence.Trial
        If (Licenced = False) And (Trial = False) Then End
        If Trial = True Then
            MsgBox("試用期間中は次の制限があります。" & vbCrLf & vbCrLf _
                & "　　・設定できるフォルダは１つまで" & vbCrLf _
                & "　　　（サブフォルダも使えません）", MsgBoxStyle.OKOnly, AppName)
        End If
        If Licenced = False And Trial = False Then End

        ' Written on every start; nothing in this class reads it back.
        SaveSetting(Manufacture, "WWV", "Startup", "19610714")
        ' OnPaint draws everything itself, and double buffering avoids flicker when each step
        ' resizes the window and redraws.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.DoubleBuffer, True)
        First = True
        ' Stored geometry, defaulting to 350 x 350 at the top-left corner; OnPaint usually
        ' overrides the size for the first picture.
        Top = CInt(GetSetting("MelsaVel", "WWV", "Top", "0"))
        Left = CInt(GetSetting("MelsaVel", "WWV", "Left", "0"))
        Height = CInt(GetSetting("MelsaVel", "WWV", "Height", "350"))
        Width = CInt(GetSetting("MelsaVel", "WWV", "Width", "350"))
        FolderSelected = GetSetting("MelsaVel", "WWV", "FolderSelected", "C:\")
        ' MyPicSize selects OnPaint's sizing mode: 0 keeps the client width or height named by
        ' Refer, 1 uses the picture's own pixel size, and 2 fits the screen's working area.
        MyPicSize = CInt(GetSetting("MelsaVel", "WWV", "PicSize", "0"))
        Refer = GetSetting("MelsaVel", "WWV", "Refer", "Width")
        Frame = GetSetting("MelsaVel", "WWV", "Frame", "Std")
        FrDrive = GetSetting("MelsaVel", "WWV", "FrDrive", "C:")
        FrDir = GetSetting("MelsaVel", "WWV", "FrDir", "C:\")
        ' With FrRandom, Frames.txt in the program's frames folder lists one frame file name per
        ' line; one is picked now and again on every picture change.
        FrRandom = CBool(GetSetting("MelsaVel", "WWV", "FrRandom", "0"))
        If FrRandom = True Then
            Dim FrFile As Integer
            i = 0
            FrFile = FreeFile()
            Try
                FileOpen(FrFile, Application.StartupPath & "\frames\Frames.txt", OpenMode.Input)
                Do While Not EOF(FrFile)
                    ' FrContent must already have room for every line. An index past its end
                    ' throws, and the Catch then drops back to the plain bordered window.
                    FrContent(i) = LineInput(FrFile)
                    i = i + 1
                Loop
                ' Trims the array to i + 1 slots, so the names sit in 0 to i - 1 with one spare
                ' slot after them. Example: three lines give i 3, UBound 3 and names in 0 to 2.
                ' SelectRandomFrame and frmMain_Closed both treat UBound(FrContent) as the name
                ' count.
                ReDim Preserve FrContent(i)
                FileClose(FrFile)
                Call SelectRandomFrame()
            Catch
                Frame = "Std"
            End Try
        Else
            FrameFile = GetSetting("MelsaVel", "WWV", "FrameFile", "frmレインボー.png")
        End If
        ' FrameRef True scales frame and picture to the window (newW x newH); False composites
        ' them at the picture's original pixel size and lets OnPaint's final draw scale the
        ' result.
        FrameRef = CBool(GetSetting("MelsaVel", "WWV", "FrameRef", "0"))
        FrameFolder = GetSetting("MelsaVel", "WWV", "FrameFolder", "")
        ' FrAutoTC lets GetFrameAttrib replace both key colours with colours sampled from each
        ' frame file.
        FrAutoTC = CBool(GetSetting("MelsaVel", "WWV", "FrAutoTC", "1"))
        Dim tcolor As String
        ' Only the names Red, Green and Blue are recognised; any other stored text leaves FrInTC,
        ' and FrOutTC below, at its prior value. FrInTC marks the frame's inner window and FrOutTC
        ' the area outside the frame that the form makes see-through.
        tcolor = GetSetting("MelsaVel", "WWV", "FrInTC", "Blue")
        If tcolor = "Red" Then FrInTC = Color.Red
        If tcolor = "Green" Then FrInTC = Color.Green
        If tcolor = "Blue" Then FrInTC = Color.Blue
        tcolor = GetSetting("MelsaVel", "WWV", "FrOutTC", "Blue")
        If tcolor = "Red" Then FrOutTC = Color.Red
        If tcolor = "Green" Then FrOutTC = Color.Green
        If tcolor = "Blue" Then FrOutTC = Color.Blue
        If Frame = "Frame" Then
            If FrameFolder <> "" Then
                ' GetFrameAttrib runs before MakeTransparent because, with FrAutoTC, it may change
                ' FrInTC, which MakeTransparent then uses; it opens the file separately to measure
                ' the inner window.
                Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
                Try
                    FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
                Catch
                    ' A frame file that cannot be opened is replaced by the bundled rainbow frame
                    ' in the program's frames folder.
                    MsgBox("以前のフレームファイル： " & FrameFolder & "\" & FrameFile & " が見つかりません！", MsgBoxStyle.Critical, AppName)
                    FrameFile = "frmレインボー.png"
                    FrameFolder = Application.StartupPath & "\frames"     ' the next picture loads the frame from here
                    Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
                    FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
                End Try
                ' Copied into a 32-bit ARGB bitmap first: Mono's MakeTransparent paints the key colour white on a 24-bit one.
                FrameBmp = New Bitmap(FrameBmp)
                FrameBmp.MakeTransparent(FrInTC)
                FrameBmpW = FrameBmp.Width
                FrameBmpH = FrameBmp.Height
                ' aspectF is the whole frame's height over width; OnPaint uses it to give the
                ' window the frame's shape when FrameRef is set. Example: an 800 x 600 frame gives
                ' 0.75.
                aspectF = CSng(FrameBmp.Height / FrameBmp.Width)
            End If
        End If

        ' If assigning the stored colour to BackColor throws, the form keeps its previous colour
        ' and FBackColor becomes opaque white.
        FBackColor = Color.FromName(GetSetting("MelsaVel", "WWV", "FBackColor", "Gray"))
        FBackImage = GetSetting("MelsaVel", "WWV", "FBackImage", "")
        FBackSelectColor = CBool(GetSetting("MelsaVel", "WWV", "FBackSelectColor", "1"))
        If FBackSelectColor = True Then
            Me.BackgroundImage = Nothing
            Try
                BackColor = FBackColor
            Catch
                FBackColor = Color.FromArgb(255, 255, 255, 255)
            End Try
        Else
            ' A missing or unreadable background image is ignored, and the window keeps its
            ' colour.
            Try
                If FBackImage <> "" Then
                    Me.BackgroundImage = Image.FromFile(FBackImage)
                End If
            Catch
            End Try
        End If
        ' "Std" keeps the sizable bordered window. "None" and "Frame" remove the border, so the
        ' window grows by FrameW in width and FrameH - FrameW in height to keep the room the
        ' border took; the default 350 x 350 becomes 358 x 369. "Frame" also sets TransparencyKey,
        ' so FrOutTC pixels show whatever lies behind the window.
        Select Case Frame
            Case "Std"
                Me.FormBorderStyle = FormBorderStyle.Sizable
                Me.ControlBox = True
            Case "None"
                Me.FormBorderStyle = FormBorderStyle.None
                Me.ControlBox = False
                Me.Height = Me.Height + FrameH - FrameW
                Me.Width = Me.Width + FrameW
            Case "Frame"
                Me.FormBorderStyle = FormBorderStyle.None
                Me.ControlBox = False
                Me.Height = Me.Height + FrameH - FrameW
                Me.Width = Me.Width + FrameW
                Me.TransparencyKey = FrOutTC
        End Select
        Dim SStick As String
        ' Codes 0 to 5 match the mapping that frmMain_Closed writes back; an unknown code leaves
        ' SelectStick unchanged.
        SStick = GetSetting("MelsaVel", "WWV", "Stick", "0")
        Select Case SStick
            Case "0"
                SelectStick = Stick.NoStick
            Case "1"
                SelectStick = Stick.UpperLeft
            Case "2"
                SelectStick = Stick.UpperRight
            Case "3"
                SelectStick = Stick.LowerLeft
            Case "4"
                SelectStick = Stick.LowerRight
            Case "5"
                SelectStick = Stick.Center
        End Select
        SelectTab = CInt(GetSetting("MelsaVel", "WWV", "SelectTab", "0"))
        Replay = CBool(GetSetting("MelsaVel", "WWV", "Replay", "1"))
        Finish = CBool(GetSetting("MelsaVel", "WWV", "Finish", "0"))
        Fade = CBool(GetSetting("MelsaVel", "WWV", "Fade", "0"))
        ' ChngTimer is the interval in seconds. Zero or a negative value becomes 10, so the timer
        ' then gets 10000 ms.
        ChngTimer = CInt(GetSetting("MelsaVel", "WWV", "ChngTimer", "10"))
        If ChngTimer <= 0 Then ChngTimer = 10
        If ChngTimer > 0 Then ChangeTimer.Interval = ChngTimer * 1000
        ' Marks the history as empty: SaveOldImage writes its first entry at UBound(OldImageFile)
        ' - 1 and counts down from there.
        OldImageCountW = UBound(OldImageFile) - 1
        ' With neither Replay nor Finish chosen, reaching the end of the list opens the ending
        ' dialog instead.
        If Replay = False And Finish = False Then Ask = True
        Visible = False
        ' With Switch True, OnPaint loads each picture into dImage.
        Switch = True
        GetSubFold = CBool(GetSetting("MelsaVel", "WWV", "GetSubFold", "0"))
        StartFolderOn = CBool(GetSetting("MelsaVel", "WWV", "StartFolderOn", "0"))
        StartFolderNum = CInt(GetSetting("MelsaVel", "WWV", "StartFolderNum", "0"))
        ' A negative stored start entry is raised to 0.
        If StartFolderNum < 0 Then StartFolderNum = 0
        EndFolderOn = CBool(GetSetting("MelsaVel", "WWV", "EndFolderOn", "0"))
        ' FolderIndex is the folder entry to start from. It is StartFolderNum when both EndFolderOn
        ' and StartFolderOn are set, and otherwise the EndFolderNum saved at the last close.
        If EndFolderOn = True Then
            If StartFolderOn = True Then FolderIndex = StartFolderNum
        Else
            FolderIndex = CInt(GetSetting("MelsaVel", "WWV", "EndFolderNum", EndFolderNum.ToString))
        End If
        SkipWelcome = CBool(GetSetting("MelsaVel", "WWV", "SkipWelcome", "0"))
        If SkipWelcome = False Then
            Dim frmSt As New frmStart
            frmSt.ShowDialog()
        End If
        ' The folder list is a text file in the program's folders directory. If it cannot be
        ' opened, the first-run dialog and the settings appear, and control goes straight to
        ' GetImageFile, which keeps reopening the settings while FolderContent is empty.
        FolderFile = GetSetting("MelsaVel", "WWV", "FolderFile", "Folder.txt")
        i = 0
        Dim FolderFileNumber As Integer = FreeFile()
        Dim str As String
        Try
            FileOpen(FolderFileNumber, Application.StartupPath & "\folders\" & FolderFile, OpenMode.Input)
        Catch
            Dim frmsv As New frmStartView
            frmsv.ShowDialog()
            Call Setting()
            Call GetImageFile()
            Exit Sub
        End Try
        Do While Not EOF(FolderFileNumber)
            str = LineInput(FolderFileNumber)
            ' Blank lines and lines starting with an apostrophe are skipped. Each kept line is one
            ' folder entry: a first character of 1 marks it enabled, and its path runs from the
            ' third character to a tab or to the line end.
            If str <> "" And Mid(str, 1, 1) <> "'" Then
                FolderContent(i) = str
                i = i + 1
            End If
        Loop
        FileClose(FolderFileNumber)
        ' Trims FolderContent to the i entries read. With none, the bound i - 1 is -1, so UBound
        ' is -1 and GetImageFile's first loop opens the settings.
        ReDim Preserve FolderContent(i - 1)

        Call GetImageFile()
        ' GetImageFile has already made the window visible if it found a picture.
        Visible = True
    End Sub

    ''' <summary>
    ''' Finds the next picture starting at folder entry FolderIndex. The JPG, BMP, PNG and GIF flags
    ''' mark extensions already enumerated in the current folder, so each call moves on to the
    ''' next unused extension, then to the next folder. It returns True after showing a picture.
    ''' When every entry is used up it resets FolderIndex to 0, and it returns False only if Ask or
    ''' Finish is set. Otherwise it rescans from the first folder, and opens the settings when a
    ''' whole rescan finds nothing.
    ''' </summary>
    Private Function GetImageFile() As Boolean

        Dim i As Integer
        Dim m As Integer
        Dim Rescan As Boolean

        i = 0
        ' A cancelled setting leaves the list empty, so the settings open again until it has an entry.
        Do While UBound(FolderContent) < 0
            ChangeTimer.Stop()              ' started again by a cancel: no step on an empty list
            MsgBox("フォルダ設定が未定です！", MsgBoxStyle.Critical, AppName)
            Call Setting()
        Loop
        ' An index past the end, such as an EndFolderNum saved with a longer list, restarts at the
        ' first entry with every extension unused.
        If FolderIndex > UBound(FolderContent) Then
            FolderIndex = 0
            JPG = False
            BMP = False
            PNG = False
            GIF = False
        End If
m:
        Do
            ' Only entries starting with 1 are searched; a disabled entry falls through to the
            ' next index.
            If Mid(FolderContent(FolderIndex), 1, 1) = "1" Then
                ' Cuts the path from the entry, from the third character up to the character
                ' before the tab. Example: "1", one separator character, "D:\A" and then a tab put
                ' the tab at 7, so Mid(entry, 3, 4) gives D:\A; without a tab, the whole rest of
                ' the line is taken.
                m = InStr(FolderContent(FolderIndex), vbTab)
                If m = 0 Then
                    PicPath = Mid(FolderContent(FolderIndex), 3, Len(FolderContent(FolderIndex)) - 2)
                Else
                    PicPath = Mid(FolderContent(FolderIndex), 3, m - 3)
                End If
                ' ExtIndex restarts at 0 for every entry, but the flags decide which patterns are
                ' skipped.
                ExtIndex = 0
                ' ExtIndex 0 to 3 stands for jpg, bmp, png and gif in that order. Callers clear
                ' ImageFile first, so an extension already marked done leaves it empty and the
                ' scan moves on.
                Do While ExtIndex <= 3
                    Select Case ExtIndex
                        Case 0
                            If JPG = False Then
                                ' Dir with a pattern starts a new enumeration and returns only a
                                ' bare file name, or an empty string when nothing matches. The
                                ' argument-less Dir() calls in ChangeTimer_Tick and in the key and
                                ' mouse handlers continue this same enumeration.
                                ImageFile = Dir(PicPath & "\*.jpg")
                                If ImageFile <> "" Then
                                    ' The flag records that this extension's enumeration has
                                    ' started, so when Dir() later runs dry and GetImageFile is
                                    ' called again, the same pattern is not restarted.
                                    ImageCount = ImageCount + 1 : JPG = True
                                Else
                                    ' Exit Select only leaves the Select. With no match, ImageFile
                                    ' stays empty and the loop moves on to the next extension.
                                    Exit Select
                                End If
                            End If
                        Case 1
                            If BMP = False Then
                                ImageFile = Dir(PicPath & "\*.bmp")
                                If ImageFile <> "" Then
                                    ImageCount = ImageCount + 1 : BMP = True
                                Else
                                    Exit Select
                                End If
                            End If
                        Case 2
                            If PNG = False Then
                                ImageFile = Dir(PicPath & "\*.png")
                                If ImageFile <> "" Then
                                    ImageCount = ImageCount + 1 : PNG = True
                                Else
                                    Exit Select
                                End If
                            End If
                        Case 3
                            If GIF = False Then
                                ImageFile = Dir(PicPath & "\*.gif")
                                If ImageFile <> "" Then ImageCount = ImageCount + 1 : GIF = True
                            End If
                    End Select
                    ' A match ends the search at once. Dir returned a bare name, so the folder is
                    ' put in front unless the name already begins with PicPath. Example: PicPath
                    ' D:\A and a match cat.jpg give D:\A\cat.jpg.
                    If ImageFile <> "" Then
                        Dim m2 As Integer
                        m2 = Len(PicPath)
                        If Mid(PicPath, 1, m2) = Mid(FolderContent(FolderIndex), 3, m2) Then
                            If Mid(ImageFile, 1, Len(PicPath)) <> PicPath Then
                                ImageFile = PicPath & "\" & ImageFile
                            End If
                        End If
                        ' The found picture is shown right here: the timer starts, the memo and
                        ' history entry are set, and the title is set before the repaint.
                        GetImageFile = True
                        ChangeTimer.Start()
                        Call PutMemo(ImageFile)
                        Call SaveOldImage(ImageFile)
                        Text = ImageFile
                        Visible = True                  ' shown again if an empty step hid the window
                        Refresh()
                        ' First turns False once the first picture is shown; until then
                        ' btnReplay_Click does nothing beyond stopping the timer.
                        First = False
                        GoTo mext
                    End If
                    ExtIndex = ExtIndex + 1
                Loop
                ' This entry's four extensions are used up, and clearing the flags lets the next
                ' entry search all four.
                JPG = False : BMP = False : PNG = False : GIF = False
            End If
            FolderIndex = FolderIndex + 1
        Loop While FolderIndex <= UBound(FolderContent)
        ' The list ran out without a match in the remaining entries.
        JPG = False : BMP = False : PNG = False : GIF = False
        GetImageFile = False
        FolderIndex = 0
        PicPath = ""                    ' Dir() has run out: the next step begins a new scan
        ' With Ask or Finish set, the caller deals with the end of the list, so False is returned
        ' with FolderIndex already back at 0. Otherwise the scan never gives up: it goes round
        ' again from entry 0, and after one full empty pass it opens the settings before each
        ' further pass.
        If Ask = True Or Finish = True Then GoTo mext
        ' A whole pass from folder 0 without a picture: as with no folders, the settings open.
        If Rescan = True Then
            MsgBox("フォルダ設定が未定です！", MsgBoxStyle.Critical, AppName)
            Call Setting()
        End If
        Rescan = True
        GoTo m
mext:
    End Function

    ''' <summary>The newest history entry: slot 0 once the history has wrapped, OldImageCountW + 1 before.</summary>
    Private Function NewestOldImage() As String
        Return OldImageFile(If(OldImageCountW < 0, 0, OldImageCountW + 1))
    End Function

    ''' <summary>
    ''' Records a shown picture in the OldImageFile history, with the newest at the lowest index in
    ''' use. Until the array is full, entries are written downward from UBound - 1 and
    ''' OldImageCountW points at the next free slot. Once it reaches -1, each new entry shifts the
    ''' others up one slot, dropping the one in UBound - 1, and takes slot 0. Example with UBound
    ''' 10: the first save fills slot 9 and leaves OldImageCountW at 8; after ten saves it is -1,
    ''' and the eleventh moves slots 0 to 8 into 1 to 9. Saving also ends any history walk.
    ''' </summary>
    Private Sub SaveOldImage(ByVal ImageFile As String)
        Dim i As Integer
        ' GetImageFile saves the picture it finds, so the caller's save of the same one is not repeated.
        If ImageFile = NewestOldImage() Then Exit Sub
        If OldImageCountW < 0 Then
            For i = UBound(OldImageFile) - 1 To 1 Step -1
                OldImageFile(i) = OldImageFile(i - 1)
            Next
            OldImageFile(0) = ImageFile
            ' In a full history the newest entry is slot 0, so the reader restarts there.
            OldImageCountR = 0
            OldImage = False
        Else
            OldImageFile(OldImageCountW) = ImageFile
            OldImageCountW = OldImageCountW - 1
            OldImage = False
        End If
    End Sub

    ''' <summary>
    ''' Advances the show by one picture. Key and menu handlers call it directly, and Setting calls
    ''' it with Nothing arguments, which are only passed on to frmMain_Closed. The timer is stopped
    ''' during the step, so a slow load or a modal dialog does not queue another tick, and is
    ''' started again at the end.
    ''' </summary>
    Private Sub ChangeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeTimer.Tick
        Dim path As String
        Dim i, j As Integer

        TimeUp = True
        ChangeTimer.Stop()
        i = UBound(FolderContent)
        ' PageUp and Go Next can push FolderIndex past the last entry. It wraps to 0 here with the
        ' extension flags reset.
        If FolderIndex > UBound(FolderContent) Then
            ImageCount = 0
            JPG = False : BMP = False : PNG = False : GIF = False
            FolderIndex = 0
        End If
        ' Works out the current entry's path again. A disabled entry, or a path that differs
        ' from PicPath because FolderIndex was moved by Go Back or Go Next, forces a fresh folder
        ' scan.
        j = InStr(FolderContent(FolderIndex), vbTab)
        If j = 0 Then
            path = Mid(FolderContent(FolderIndex), 3, Len(FolderContent(FolderIndex)) - 2)
        Else
            path = Mid(FolderContent(FolderIndex), 3, j - 3)
        End If
        If Mid(FolderContent(FolderIndex), 1, 1) = "0" Or PicPath <> path Then
            ' Setting ImageFile to the bare folder prefix makes the test below treat this case
            ' like an exhausted Dir() and hand over to GetImageFile, with fresh flags, at
            ' FolderIndex.
            ImageFile = PicPath & "\"
            ImageCount = 0
            JPG = False : BMP = False : PNG = False : GIF = False
        Else
            ' Dir() with no argument returns the next name of the pattern GetImageFile started, or
            ' an empty string when none remain.
            ImageFile = PicPath & "\" & Dir()
        End If
        If ImageFile = PicPath & "\" Then
            ImageFile = ""
            ' A False result means the end of the list was reached with Ask or Finish set.
            ' frmMain_Closed ends the process, so nothing after a Finish close runs.
            If GetImageFile() = False Then
                ChangeTimer.Stop()
                If Finish = True Then frmMain_Closed(sender, e)
                If Ask = True Then
                    ' The dialog's choice is read back through Replay and Finish; with neither,
                    ' the settings open. Replay is cleared after one restart, so the next end of
                    ' the list asks again.
                    Dim frmFin As New frmEnding
                    frmFin.ShowDialog()
                    If Replay = False And Finish = False Then Call Setting()
                    If Replay = True Then
                        Replay = False
                        ImageCount = 0
                        JPG = False : BMP = False : PNG = False : GIF = False
                        FolderIndex = 0
                        Call GetImageFile()
                    End If
                    If Finish = True Then
                        frmMain_Closed(sender, e)
                    End If
                End If
                If Replay = True Then
                    ImageCount = 0
                    JPG = False : BMP = False : PNG = False : GIF = False
                    FolderIndex = 0
                    Call GetImageFile()
                End If
            End If
        End If
        ' In Frame mode the frame is reloaded on every change, because FrRandom may pick another
        ' file and FrAutoTC may change the key colours. With FrameRef the background is the chosen
        ' colour or image; otherwise it is FrOutTC, which TransparencyKey makes see-through.
        If Frame = "Frame" Then
            If FrRandom = True Then Call SelectRandomFrame()
            Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
            FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
            FrameBmp = New Bitmap(FrameBmp)
            FrameBmp.MakeTransparent(FrInTC)
            FrameBmpW = FrameBmp.Width
            FrameBmpH = FrameBmp.Height
            aspectF = CSng(FrameBmp.Height / FrameBmp.Width)
            If FrameRef = True Then
                If FBackSelectColor = True Then
                    Me.BackgroundImage = Nothing
                    BackColor = FBackColor
                Else
                    Me.BackgroundImage = Image.FromFile(FBackImage)
                End If
            Else
                BackColor = FrOutTC
            End If
            TransparencyKey = FrOutTC
        End If
        OldImage = False
        Text = ImageFile
        Call PutMemo(ImageFile)
        Refresh()
        ChangeTimer.Start()
        ' Saved after the repaint. The history's newest-entry check skips it when GetImageFile has
        ' already saved this path.
        Call SaveOldImage(ImageFile)
    End Sub

    ''' <summary>
    ''' Picks a random frame name from FrContent into FrameFile, reseeding the generator on each
    ''' call. Example: with three names, UBound is 3 and Int(3 * Rnd()) is 0, 1 or 2.
    ''' </summary>
    Private Sub SelectRandomFrame()
        Dim rd As Integer
        Randomize()
        ' The names fill 0 to UBound(FrContent) - 1 (the last slot is spare), and rd lies in that
        ' range.
        rd = CInt(Int(UBound(FrContent) * Rnd()))
        Try
            FrameFile = FrContent(rd)
        Catch
            ' If the lookup fails and no frame name is set yet, the stored FrameFile setting is
            ' used; a name already set stays.
            If FrameFile = "" Then
                FrameFile = GetSetting("MelsaVel", "WWV", "FrameFile", "frmレインボー.png")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The timer is stopped while the dialog is open, and Cancel restores it unchanged.
    ''' </summary>
    Private Sub Setting()
        Dim frmS As New frmSetting
        ChangeTimer.Stop()
        frmS.ShowDialog()
        If frmS.SetCancel = True Then
            ChangeTimer.Start()
            Exit Sub
        End If
        ' A negative FolderIndex left by the dialog is raised to 0.
        If FolderIndex < 0 Then FolderIndex = 0
        ' Ending set by the dialog closes the program, and frmMain_Closed never returns.
        If Ending = True Then frmMain_Closed(Nothing, Nothing)
        Select Case Frame
            Case "Std"
                Me.FormBorderStyle = FormBorderStyle.Sizable
                Me.ControlBox = True
            Case "None"
                Me.FormBorderStyle = FormBorderStyle.None
                Me.ControlBox = False
            Case "Frame"
                Me.FormBorderStyle = FormBorderStyle.None
                Me.ControlBox = False
                ' Paths are built as FrameFolder & "\" & FrameFile, so a trailing backslash from
                ' the dialog is removed to avoid a doubled separator.
                If Strings.Right(FrameFolder, 1) = "\" Then
                    FrameFolder = Mid(FrameFolder, 1, Len(FrameFolder) - 1)
                End If
                If FrRandom = True Then Call SelectRandomFrame()
                Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
                FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
                FrameBmp = New Bitmap(FrameBmp)
                FrameBmp.MakeTransparent(FrInTC)
                FrameBmpW = FrameBmp.Width
                FrameBmpH = FrameBmp.Height
                aspectF = CSng(FrameBmp.Height / FrameBmp.Width)
                If FrameRef = True Then
                    If FBackSelectColor = True Then
                        Me.BackgroundImage = Nothing
                        BackColor = FBackColor
                    Else
                        Me.BackgroundImage = Image.FromFile(FBackImage)
                    End If
                Else
                    BackColor = FrOutTC
                End If
                TransparencyKey = FrOutTC
        End Select
        ' Shows the next picture under the new settings. With ImageFile empty nothing is shown, so
        ' no step starts from here.
        If ImageFile <> "" Then
            Call ChangeTimer_Tick(Nothing, Nothing)
        End If
        ' Set after ChangeTimer_Tick, because the dialog may have changed ChngTimer.
        ChangeTimer.Interval = ChngTimer * 1000
        ChangeTimer.Start()
    End Sub

    ''' <summary>
    ''' Measures a frame file. With FrAutoTC it first samples the key colours, then takes the
    ''' bounding box of all FrInTC pixels as the inner window into which OnPaint fits the picture.
    ''' FrLeft, FrTop, FrWidth and FrHeight are in the frame's pixels, FrWidthR and FrHeightR give
    ''' the same box as fractions of the frame's size, and aspectFr is the box's height over width.
    ''' If the file cannot be opened, the previous values stay.
    ''' </summary>
    Private Sub GetFrameAttrib(ByVal FrameFileName As String)
        Dim c1, c2, c3, c4 As Color
        Dim center As Point
        Dim bmps As Bitmap
        Dim w, h As Integer
        Dim pi, pi2 As Point
        Try
            bmps = New Bitmap(FrameFileName.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Catch
            pi.X = 0 : pi.Y = 0 : pi2.X = 200 : pi2.Y = 200
            Exit Sub
        End Try

        ' The outer colour is taken only when all four corner pixels match. The inner colour is
        ' taken only when the four pixels two steps diagonally from the centre match, so a frame
        ' whose middle is not one flat colour keeps the current FrInTC.
        If FrAutoTC = True Then
            c1 = bmps.GetPixel(0, 0)
            c2 = bmps.GetPixel(bmps.Width - 1, 0)
            c3 = bmps.GetPixel(0, bmps.Height - 1)
            c4 = bmps.GetPixel(bmps.Width - 1, bmps.Height - 1)
            If c1.Equals(c2) = True And c3.Equals(c4) = True And c1.Equals(c3) = True Then
                FrOutTC = c1
            End If
            ' CInt rounds halves to even, so an odd width such as 401 gives a centre of 200.
            center.X = CInt(bmps.Width / 2)
            center.Y = CInt(bmps.Height / 2)
            c1 = bmps.GetPixel(center.X - 2, center.Y - 2)
            c2 = bmps.GetPixel(center.X + 2, center.Y - 2)
            c3 = bmps.GetPixel(center.X - 2, center.Y + 2)
            c4 = bmps.GetPixel(center.X + 2, center.Y + 2)
            If c1.Equals(c2) = True And c3.Equals(c4) = True And c1.Equals(c3) = True Then
                FrInTC = c1
            End If
        End If
        ' The box starts inverted, with 999 as the minimum and 0 as the maximum, so the first
        ' matching pixel sets both corners.
        pi.X = 999 : pi.Y = 999 : pi2.X = 0 : pi2.Y = 0
        For h = 0 To bmps.Height - 1
            For w = 0 To bmps.Width - 1
                c1 = bmps.GetPixel(w, h)
                If c1.Equals(FrInTC) = True Then
                    If w < pi.X Then pi.X = w
                    If h < pi.Y Then pi.Y = h
                    If w > pi2.X Then pi2.X = w
                    If h > pi2.Y Then pi2.Y = h
                End If
            Next
        Next
        ' Width and height are the differences of the extreme coordinates. Example: inner pixels
        ' spanning x 50 to 349 and y 40 to 259 in a 400 x 300 frame give FrLeft 50, FrTop 40,
        ' FrWidth 299, FrHeight 219, FrWidthR 0.7475, FrHeightR 0.73 and aspectFr about 0.732.
        FrWidthR = CSng(pi2.X - pi.X) / CSng(bmps.Width)
        FrHeightR = CSng(pi2.Y - pi.Y) / CSng(bmps.Height)
        FrLeft = pi.X
        FrTop = pi.Y
        FrWidth = pi2.X - pi.X
        FrHeight = pi2.Y - pi.Y
        aspectFr = CSng(FrHeight) / CSng(FrWidth)
        ' A box that is still inverted means no FrInTC pixel was found, so the whole frame image
        ' becomes the inner window.
        If pi.X = 999 And pi.Y = 999 And pi2.X = 0 And pi2.Y = 0 Then
            pi.X = 0
            pi.Y = 0
            pi2.X = bmps.Width
            pi2.Y = bmps.Height
            FrWidthR = CSng(pi2.X - pi.X) / CSng(bmps.Width)
            FrHeightR = CSng(pi2.Y - pi.Y) / CSng(bmps.Height)
            FrLeft = pi.X
            FrTop = pi.Y
            FrWidth = pi2.X - pi.X
            FrHeight = pi2.Y - pi.Y
            aspectFr = CSng(FrHeight) / CSng(FrWidth)
        End If

    End Sub

    ''' <summary>
    ''' Restarts the show at the first folder entry with fresh extension flags. Before the first
    ''' picture is shown (First True), it only stops the timer.
    ''' </summary>
    Private Sub btnReplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeTimer.Stop()
        ImageFile = ""
        JPG = False : BMP = False : PNG = False : GIF = False
        FolderIndex = 0
        If First = False Then
            Call GetImageFile()
            Refresh()
        End If
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMain_Closed(sender, e)
    End Sub

    ''' <summary>
    ''' Keyboard control: Escape quits, Space pauses and resumes, Up and Down scale the window,
    ''' Right and Left walk forward and back through pictures and history, Enter steps at once, and
    ''' PageUp/PageDown (also + and -) change the folder entry. Every key ends with a repaint.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Escape
                ' The window is hidden first so it vanishes before the settings are written;
                ' frmMain_Closed then ends the process.
                Me.Visible = False : frmMain_Closed(sender, e)
            Case Keys.Space
                If Pause = True Then
                    Pause = False
                    ' Resuming from a history walk shows the newest history entry again; otherwise
                    ' the show takes the next file of the current enumeration, or the next folder
                    ' through GetImageFile.
                    If OldImage = True Then
                        OldImage = False
                        ImageFile = NewestOldImage()
                    Else
                        ImageFile = PicPath & "\" & Dir()
                        If ImageFile = PicPath & "\" Then
                            ImageFile = ""
                            ' At the end of the list with Ask or Finish set, the show stays
                            ' stopped without the ending dialog, with Pause already False.
                            If GetImageFile() = False Then
                                ChangeTimer.Stop()
                                Exit Sub
                            End If
                        End If
                    End If
                    If Frame = "Frame" Then
                        If FrRandom = True Then Call SelectRandomFrame()
                        Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
                        FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
                        FrameBmp = New Bitmap(FrameBmp)
                        FrameBmp.MakeTransparent(FrInTC)
                        FrameBmpW = FrameBmp.Width
                        FrameBmpH = FrameBmp.Height
                        aspectF = CSng(FrameBmp.Height / FrameBmp.Width)
                        If FrameRef = True Then
                            If FBackSelectColor = True Then
                                Me.BackgroundImage = Nothing
                                BackColor = FBackColor
                            Else
                                Me.BackgroundImage = Image.FromFile(FBackImage)
                            End If
                        Else
                            BackColor = FrOutTC
                        End If
                        TransparencyKey = FrOutTC
                    End If
                    Call PutMemo(ImageFile)
                    Call SaveOldImage(ImageFile)
                    Refresh()
                    ChangeTimer.Start()
                Else
                    ' Pausing only stops the timer and shows a hand cursor; the picture stays on
                    ' screen.
                    Pause = True
                    Cursor.Current = System.Windows.Forms.Cursors.Hand
                    ChangeTimer.Stop()
                End If
            Case Keys.Up
                ' Scales the outer size by ten percent: 400 x 300 becomes 440 x 330 with Up and
                ' 360 x 270 with Down, and OnPaint then refits the picture according to MyPicSize.
                Width = CInt(Width * 1.1)
                Height = CInt(Height * 1.1)
            Case Keys.Down
                Width = CInt(Width * 0.9)
                Height = CInt(Height * 0.9)
            Case Keys.Right
                ' While paused, Right moves to newer history entries (lower index) and beeps at
                ' the newest, which is slot 0 once the history has wrapped and OldImageCountW + 1
                ' before. Outside a history walk there is nothing newer, so it beeps.
                If Pause = True Then
                    If OldImage = True Then
                        If OldImageCountW = -1 Then
                            If OldImageCountR - 1 < 0 Then
                                OldImageCountR = 0 : Beep()
                            Else
                                OldImageCountR = OldImageCountR - 1
                                ImageFile = OldImageFile(OldImageCountR)
                                Call PutMemo(ImageFile)
                            End If

                        Else
                            If OldImageCountR - 1 = OldImageCountW Then
                                Beep()
                            Else
                                OldImageCountR = OldImageCountR - 1
                                ImageFile = OldImageFile(OldImageCountR)
                                Call PutMemo(ImageFile)
                            End If
                        End If
                    Else
                        Beep()
                    End If
                Else
                    ' Not paused: during a history walk, Right steps to newer entries until it
                    ' reaches the newest, then goes on to the next new picture, which is saved and
                    ' so ends the walk. Outside a walk it always takes the next picture.
                    If OldImage = True Then
                        If OldImageCountW = -1 Then
                            If OldImageCountR <= 0 Then
                                ImageFile = PicPath & "\" & Dir()
                                If ImageFile = PicPath & "\" Then
                                    ImageFile = ""
                                    If GetImageFile() = False Then
                                        ChangeTimer.Stop()
                                        Exit Sub
                                    End If
                                End If
                                Call PutMemo(ImageFile)
                                Call SaveOldImage(ImageFile)
                            Else
                                OldImageCountR = OldImageCountR - 1
                                ImageFile = OldImageFile(OldImageCountR)
                                Call PutMemo(ImageFile)
                            End If
                        Else
                            If OldImageCountR - 1 = OldImageCountW Then
                                ImageFile = PicPath & "\" & Dir()
                                If ImageFile = PicPath & "\" Then
                                    ImageFile = ""
                                    If GetImageFile() = False Then
                                        ChangeTimer.Stop()
                                        Exit Sub
                                    End If
                                End If
                                Call PutMemo(ImageFile)
                                Call SaveOldImage(ImageFile)
                            Else
                                OldImageCountR = OldImageCountR - 1
                                ImageFile = OldImageFile(OldImageCountR)
                                Call PutMemo(ImageFile)
                            End If
                        End If
                    Else
                        ImageFile = PicPath & "\" & Dir()
                        If ImageFile = PicPath & "\" Then
                            ImageFile = ""
                            If GetImageFile() = False Then
                                ChangeTimer.Stop()
                                Exit Sub
                            End If
                        Else
                            ' The frame is reloaded only on this branch; a picture found through
                            ' GetImageFile keeps the current frame.
                            If Frame = "Frame" Then
                                If FrRandom = True Then Call SelectRandomFrame()
                                Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
                                FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
                                FrameBmp = New Bitmap(FrameBmp)
                                FrameBmp.MakeTransparent(FrInTC)
                                FrameBmpW = FrameBmp.Width
                                FrameBmpH = FrameBmp.Height
                                aspectF = CSng(FrameBmp.Height / FrameBmp.Width)
                                If FrameRef = True Then
                                    If FBackSelectColor = True Then
                                        Me.BackgroundImage = Nothing
                                        BackColor = FBackColor
                                    Else
                                        Me.BackgroundImage = Image.FromFile(FBackImage)
                                    End If
                                Else
                                    BackColor = FrOutTC
                                End If
                                TransparencyKey = FrOutTC
                            End If
                            Call PutMemo(ImageFile)
                            Call SaveOldImage(ImageFile)
                        End If
                    End If
                End If
                Text = ImageFile
                Refresh()
            Case Keys.Left, Keys.Back
                ' Already walking: Left steps one entry older and beeps at slot UBound - 1, the
                ' oldest. Example with UBound 10: a reader at 8 moves to 9, and at 9 it beeps.
                If OldImage = True Then
                    If OldImageCountW = -1 Then
                        If OldImageCountR >= UBound(OldImageFile) - 1 Then
                            Beep()
                        Else
                            If OldImageCountR < 0 Then OldImageCountR = 1
                            OldImageCountR = OldImageCountR + 1
                            ImageFile = OldImageFile(OldImageCountR)
                            Call PutMemo(ImageFile)
                        End If
                    Else
                        If OldImageCountR >= UBound(OldImageFile) - 1 Then
                            Beep()
                        Else
                            If OldImageCountR = 0 Then OldImageCountR = 1
                            OldImageCountR = OldImageCountR + 1
                            ImageFile = OldImageFile(OldImageCountR)
                            Call PutMemo(ImageFile)
                        End If
                    End If
                Else
                    ' Starting a walk: with only one entry saved (OldImageCountW at UBound - 2),
                    ' there is nothing older. Otherwise the walk opens at the entry just before
                    ' the newest, which is slot 1 in a full history and OldImageCountW + 2 when
                    ' the reader is at 0. The timer keeps running, so the next tick ends the walk.
                    If OldImageCountW = UBound(OldImageFile) - 2 Then Exit Sub
                    OldImage = True
                    If OldImageCountW = -1 Then
                        OldImageCountR = 1
                        ImageFile = OldImageFile(OldImageCountR)
                        Call PutMemo(ImageFile)
                    Else
                        If OldImageCountR = 0 Then
                            OldImageCountR = OldImageCountW + 2
                        End If
                        ImageFile = OldImageFile(OldImageCountR)
                        Call PutMemo(ImageFile)
                    End If
                End If
            ' While paused, Enter resumes with the newest history entry; otherwise it advances at once.
            Case Keys.Enter
                If Pause = True Then
                    OldImage = False
                    Pause = False
                    ImageFile = NewestOldImage()
                    Call PutMemo(ImageFile)
                    ChangeTimer.Start()
                Else
                    Call ChangeTimer_Tick(sender, e)
                End If
            ' FolderIndex may pass the last entry here; ChangeTimer_Tick wraps it to 0.
            Case Keys.PageUp, Keys.Add
                FolderIndex = FolderIndex + 1
                Call ChangeTimer_Tick(sender, e)
            Case Keys.PageDown, Keys.Subtract
                If FolderIndex - 1 < 0 Then
                    ' PageDown at the first entry wraps to the last one.
                    FolderIndex = UBound(FolderContent)
                Else
                    FolderIndex = FolderIndex - 1
                End If
                Call ChangeTimer_Tick(sender, e)
        End Select
        Refresh()
    End Sub

    Private Sub MenuItemFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFirst.Click
        Call btnReplay_Click(sender, e)
    End Sub

    Private Sub MenuItemSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSetting.Click
        Call Setting()
    End Sub

    Private Sub MenuItemHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemHelp.Click
        Dim ps As New ProcessStartInfo
        ps.FileName = (Application.StartupPath & "\WWV.chm").Replace("\"c, IO.Path.DirectorySeparatorChar)
        ps.UseShellExecute = True
        ' Mono's shell start does not reach the desktop's opener, so there the opener is named (also below).
        If Environment.OSVersion.Platform = PlatformID.Unix Then ps.Arguments = """" & ps.FileName & """" : ps.FileName = "xdg-open"
        System.Diagnostics.Process.Start(ps)

    End Sub

    ''' <summary>
    ''' Opens the support page in the default browser, starting it the same way as the help file.
    ''' </summary>
    Private Sub menuSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSupport.Click
        Dim ps As New ProcessStartInfo

        ps.FileName = "http://www.support.example/home.html"
        ps.UseShellExecute = True
        If Environment.OSVersion.Platform = PlatformID.Unix Then ps.Arguments = """" & ps.FileName & """" : ps.FileName = "xdg-open"
        System.Diagnostics.Process.Start(ps)
    End Sub

    ''' <summary>
    ''' Reports an existing licence, then runs the check again and refreshes Licenced and Trial from
    ''' its result.
    ''' </summary>
    Private Sub menuCheckLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCheckLicence.Click
        If Licenced = True Then
            MsgBox("ライセンス取得済みです。", MsgBoxStyle.OKOnly, AppName)
        End If
        Dim Licence As New clsLicence
        Licence.Manufacture = Manufacture
        Licence.AppName = "WWV"
        Licence.Check()
        Licenced = Licence.Licenced
        Trial = Licence.Trial
    End Sub

    Private Sub MenuItemVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemVersion.Click
        MsgBox("わくわくビュー" & vbCrLf & "Version 2.1.1", MsgBoxStyle.OKOnly, AppName)
    End Sub

    Private Sub MenuItemEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEnd.Click
        frmMain_Closed(sender, e)
    End Sub

    ''' <summary>
    ''' Grows or shrinks both sides by the wheel delta. One notch usually reports 120, so 400 x 300
    ''' becomes 520 x 420, and OnPaint then refits the picture.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Width = Me.Width + e.Delta
        Me.Height = Me.Height + e.Delta
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' A drag ends when the pointer leaves the form.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MD = False
    End Sub

    ''' <summary>
    ''' Every left press toggles the pause, so a drag that starts while the show is running would
    ''' leave it paused. When the window has really moved from its position at the press, the timer
    ''' restarts and the pause is lifted; a click without movement keeps the toggled state.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MD = False
        If Moving = True Then
            If Not FormT - Me.Top = 0 Or Not FormL - Me.Left = 0 Then
                ChangeTimer.Start()
                Moving = False
                If Pause = True Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Pause = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moving the window by the pointer's offset from the pressed client point keeps that point
    ''' under the pointer. Example: pressed at x 10 and now at x 25, the window moves 15 pixels
    ''' right, after which the pointer is back at client x 10.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        If Pause = True Then
            Cursor.Current = System.Windows.Forms.Cursors.Hand
        End If
        If MD = True Then
            Me.Left = Me.Left + e.X - XS
            Me.Top = Me.Top + e.Y - YS
            Moving = True
        End If
    End Sub

    ''' <summary>
    ''' A left press toggles the pause. Pressing while paused shows the next picture at once, with
    ''' the same end-of-list handling as ChangeTimer_Tick, and resumes; pressing while running
    ''' pauses. Either way the press is recorded for dragging.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        If Pause = True Then
            OldImage = False
            ImageFile = PicPath & "\" & Dir()
            Call PutMemo(ImageFile)
            If ImageFile = PicPath & "\" Then
                ImageFile = ""
                If GetImageFile() = False Then
                    ChangeTimer.Stop()
                    If Finish = True Then frmMain_Closed(Nothing, e)
                    If Ask = True Then
                        Dim frmFin As New frmEnding
                        frmFin.ShowDialog()
                        If Replay = True Then
                            Replay = False
                            ImageCount = 0
                            JPG = False : BMP = False : PNG = False : GIF = False
                            FolderIndex = 0
                            Call GetImageFile()
                        End If
                        If Finish = True Then
                            frmMain_Closed(Nothing, e)
                        End If
                    End If
                    If Replay = True Then
                        ImageCount = 0
                        JPG = False : BMP = False : PNG = False : GIF = False
                        FolderIndex = 0
                        Call GetImageFile()
                    End If
                End If
            End If
            If Frame = "Frame" Then
                If FrRandom = True Then Call SelectRandomFrame()
                Call GetFrameAttrib(FrameFolder & "\" & FrameFile)
                FrameBmp = New Bitmap((FrameFolder & "\" & FrameFile).Replace("\"c, IO.Path.DirectorySeparatorChar))
                FrameBmp = New Bitmap(FrameBmp)
                FrameBmp.MakeTransparent(FrInTC)
                FrameBmpW = FrameBmp.Width
                FrameBmpH = FrameBmp.Height
                aspectF = CSng(FrameBmp.Height / FrameBmp.Width)
                If FrameRef = True Then
                    If FBackSelectColor = True Then
                        Me.BackgroundImage = Nothing
                        BackColor = FBackColor
                    Else
                        Me.BackgroundImage = Image.FromFile(FBackImage)
                    End If
                Else
                    BackColor = FrOutTC
                End If
                TransparencyKey = FrOutTC
            End If
            Refresh()
            ChangeTimer.Start()
            Pause = False
        Else
            Pause = True
            OldImage = False
            Cursor.Current = System.Windows.Forms.Cursors.Hand
            ChangeTimer.Stop()
        End If
        MD = True
        XS = e.X
        YS = e.Y
        FormT = Top
        FormL = Left

    End Sub

    ''' <summary>
    ''' Draws ImageFile and sizes and places the window for it. With no file, the window is hidden
    ''' and made fully transparent. The picture is loaded from disk on every paint and disposed at
    ''' the end, so each Refresh reads the file again.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim wF As String
        If ImageFile = "" Then
            Visible = False
            Opacity = 0
            Exit Sub
        End If
        ' Only the last four characters decide, in any case; a name such as photo.jpeg falls
        ' outside the list, and nothing is drawn.
        Dim ext As String = UCase(Strings.Right(ImageFile, 4))
        Select Case ext
            Case ".JPG", ".BMP", ".PNG", ".GIF"
                Opacity = 100
                If Switch = True Then
                    dImage = New System.Drawing.Bitmap(ImageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
                Else
                    dImage2 = New System.Drawing.Bitmap(ImageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
                End If

                origH = dImage.Height
                origW = dImage.Width
                newH = origH
                newW = origW
                ' aspectP and aspectS are the height over width of the picture and of the working
                ' area; comparing them tells which side limits a fit to the screen.
                aspectP = CSng(origH) / CSng(origW)
                aspectS = CSng(SystemInformation.WorkingArea.Height / SystemInformation.WorkingArea.Width)
                Select Case MyPicSize
                    Case 2
                        If aspectP >= aspectS Then
                            Me.Height = SystemInformation.WorkingArea.Height
                            Select Case Frame
                                Case "Std"
                                    ' FrameH and FrameW (27 and 8) are the caption-plus-border
                                    ' height and the border width allowed for a bordered window.
                                    ' Example: a working-area height of 1040 and aspectP 0.75
                                    ' give a width of CInt(1013 / 0.75 + 0.5) = 1351.
                                    Me.Width = CInt((Me.Height - FrameH) / aspectP + 0.5)
                                Case "None", "Frame"
                                    Me.Width = CInt(Me.Height / aspectP + 0.5)
                            End Select
                            ' The drawn size is taken from the client area after the window
                            ' change, so the border is left out.
                            newH = (ClientSize.Height)
                            newW = CInt(newH / aspectP + 0.5)
                        Else
                            ' Width-limited fit. Example: a working area of 1600 x 900 (aspectS
                            ' 0.5625) and a 2500 x 1000 picture (aspectP 0.4) give a window 1600
                            ' wide and, with a border, CInt(1592 * 0.4 + 0.5) = 637 high.
                            Me.Width = SystemInformation.WorkingArea.Width
                            Select Case Frame
                                Case "Std"
                                    Me.Height = CInt((Me.Width - FrameW) * aspectP + 0.5)
                                Case "None", "Frame"
                                    Me.Height = CInt((Me.Width * aspectP) + 0.5)
                            End Select
                            newW = (ClientSize.Width)
                            newH = CInt(newW * aspectP)
                        End If
                        ' Fit-to-screen always centres the window; the stick positions apply only
                        ' to the other modes.
                        Me.Top = CInt(((SystemInformation.WorkingArea.Height - Me.Height) / 2) + 0.5)
                        Me.Left = CInt(((SystemInformation.WorkingArea.Width - Me.Width) / 2) + 0.5)

                    ' Original size: the window matches the picture's pixel size, plus the border
                    ' allowance for a bordered window.
                    Case 1
                        Select Case Frame
                            Case "Std"
                                Me.Height = newH + FrameH
                                Me.Width = newW + FrameW
                            Case "None", "Frame"
                                Me.Height = newH
                                Me.Width = newW
                        End Select

                    ' Keep one side: Refer names the client side that stays as it is, and the
                    ' other side follows from aspectP. Example: Refer Width, a client width of 600
                    ' and a 1200 x 900 picture (aspectP 0.75) give newH 450 and, with a border, a
                    ' window height of 450 + FrameH.
                    Case 0
                        Select Case Refer
                            Case "Height"
                                newH = (ClientSize.Height)
                                ' A client height under 5 is raised to 10, so the derived width
                                ' cannot collapse to zero.
                                If newH < 5 Then newH = 10
                                newW = CInt(newH / aspectP)
                                Select Case Frame
                                    Case "Std"
                                        Me.Width = newW + FrameW
                                    Case "None"
                                        Me.Width = newW
                                    Case "Frame"
                                        ' With FrameRef the window takes the frame's aspect
                                        ' aspectF instead of the picture's, so the whole frame
                                        ' fits; the picture is then fitted inside the frame below.
                                        If FrameRef = True Then
                                            newW = CInt(newH / aspectF)
                                        End If
                                        Me.Width = newW
                                End Select
                            Case "Width"
                                newW = (ClientSize.Width)
                                newH = CInt(newW * aspectP)
                                Select Case Frame
                                    Case "Std"
                                        Me.Height = newH + FrameH
                                    Case "None"
                                        Me.Height = newH
                                    Case "Frame"
                                        If FrameRef = True Then
                                            newH = CInt(newW * aspectF)
                                        End If
                                        Me.Height = newH
                                End Select
                        End Select
                End Select

                If MyPicSize <> 2 Then
                    Select Case SelectStick
                        Case Stick.NoStick
                        Case Stick.Center
                            ' Example for a bordered window: a working area of 1600 x 900 and a
                            ' 600 x 450 picture give Left CInt((1600 - 600 - 8) / 2 + 0.5) = 496
                            ' and Top CInt((900 - 450 - 27) / 2 + 0.5) = 212.
                            Me.Left = CInt(((SystemInformation.WorkingArea.Width - newW - FrameW) / 2) + 0.5)
                            Me.Top = CInt(((SystemInformation.WorkingArea.Height - newH - FrameH) / 2) + 0.5)
                        Case Stick.UpperLeft
                            Me.Left = 0 : Me.Top = 0
                        Case Stick.UpperRight
                            Select Case Frame
                                Case "Std"
                                    Me.Left = SystemInformation.WorkingArea.Width - newW - FrameW
                                    Me.Top = 0
                                Case "None", "Frame"
                                    Me.Left = SystemInformation.WorkingArea.Width - newW
                                    Me.Top = 0
                            End Select
                        Case Stick.LowerRight
                            Select Case Frame
                                Case "Std"
                                    Me.Left = SystemInformation.WorkingArea.Width - newW - FrameW
                                    Me.Top = SystemInformation.WorkingArea.Height - newH - FrameH
                                Case "None", "Frame"
                                    Me.Left = SystemInformation.WorkingArea.Width - newW
                                    Me.Top = SystemInformation.WorkingArea.Height - newH - 8
                            End Select
                        Case Stick.LowerLeft
                            Select Case Frame
                                Case "Std"
                                    Me.Left = 0
                                    Me.Top = SystemInformation.WorkingArea.Height - newH - FrameH
                                Case "None", "Frame"
                                    Me.Left = 0
                                    Me.Top = SystemInformation.WorkingArea.Height - newH - 8
                            End Select
                    End Select
                End If
                If Frame = "Std" Then
                    ' The percent format multiplies by 100, so a picture 900 high drawn 450 high
                    ' shows as 50 %.
                    wF = Format(newH / origH, "0 %")
                    Me.Text = ImageFile & " ( " & wF & " )"
                End If
                ' Framed drawing composites on BackBmp: first the picture, in the frame's inner
                ' window scaled to the canvas, then the frame on top, whose FrInTC pixels
                ' MakeTransparent cleared so the picture shows through. The canvas is the window
                ' size with FrameRef and the picture's own size without it.
                If Frame = "Frame" AndAlso FrameBmp IsNot Nothing Then   ' not before the settings have loaded the frame
                    If FrameRef = True Then
                        BackBmp = New Bitmap(newW, newH)
                    Else
                        BackBmp = New Bitmap(origW, origH)
                    End If
                    bg = Graphics.FromImage(BackBmp)
                    If FrameRef = True Then
                        ' A picture no taller in proportion than the inner window fills its width
                        ' and is centred vertically; a taller one fills its height and is centred
                        ' horizontally. Example: a 600 x 450 canvas, an 800 x 600 frame with an
                        ' inner box of 600 x 450 at 100, 75, and a picture of aspect 0.5 give
                        ' FrInWidth 450, FrInHeight 226, L 76 and T 113, close to the box's middle
                        ' at y 225.
                        If aspectP <= aspectFr Then
                            FrInWidth = CInt((newW * FrWidthR) + 0.5)
                            FrInHeight = CInt((FrInWidth * aspectP) + 0.5)
                            L = CInt(((FrLeft * newW) / FrameBmpW) + 0.5)
                            T = CInt((((FrTop * newH) / FrameBmpH) + 0.5) - ((FrInHeight - ((FrHeight * newH) / FrameBmpH)) / 2) + 0.5)
                        Else
                            FrInHeight = CInt((newH * FrHeightR) + 0.5)
                            FrInWidth = CInt((FrInHeight / aspectP) + 0.5)
                            T = CInt(((FrTop * newH) / FrameBmpH) + 0.5)
                            L = CInt((((FrLeft * newW) / FrameBmpW) + 0.5) - ((FrInWidth - ((FrWidth * newW) / FrameBmpW)) / 2) + 0.5)
                        End If

                    Else
                        ' The same placement, computed in the picture's original pixels for an
                        ' origW x origH canvas.
                        If aspectP >= aspectFr * aspectP Then
                            FrInWidth = CInt((origW * FrWidthR) + 0.5)
                            FrInHeight = CInt((FrInWidth * aspectP) + 0.5)
                            L = CInt(((FrLeft * origW) / FrameBmpW) + 0.5)
                            T = CInt((((FrTop * origH) / FrameBmpH) + 0.5) - ((FrInHeight - ((FrHeight * origH) / FrameBmpH)) / 2) + 0.5)
                        Else
                            FrInHeight = CInt((origH * FrHeightR) + 0.5)
                            FrInWidth = CInt((FrInHeight / aspectP) + 0.5)
                            T = CInt(((FrTop * origH) / FrameBmpH) + 0.5)
                            L = CInt((((FrLeft * origW) / FrameBmpW) + 0.5) - ((FrInWidth - ((FrWidth * origW) / FrameBmpW)) / 2) + 0.5)
                        End If
                    End If
                    ' If drawing dImage throws, the file is loaded again and drawn once more; a
                    ' second failure propagates out of OnPaint.
                    Try
                        bg.DrawImage(dImage, L, T, FrInWidth, FrInHeight)
                    Catch
                        dImage = New System.Drawing.Bitmap(ImageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
                        bg.DrawImage(dImage, L, T, FrInWidth, FrInHeight)
                    End Try
                    If FrameRef = True Then
                        bg.DrawImage(FrameBmp, 0, 0, newW, newH)
                    Else
                        bg.DrawImage(FrameBmp, 0, 0, origW, origH)
                    End If

                    ' The composite is drawn one pixel larger than newW x newH each way, and the
                    ' temporary bitmaps are disposed right after.
                    e.Graphics.DrawImage(BackBmp, 0, 0, newW + 1, newH + 1)
                    dImage.Dispose()
                    bg.Dispose()
                    BackBmp.Dispose()
                Else
                    Try
                        e.Graphics.DrawImage(dImage, 0, 0, newW, newH)
                    Catch
                        dImage = New System.Drawing.Bitmap(ImageFile.Replace("\"c, IO.Path.DirectorySeparatorChar))
                        e.Graphics.DrawImage(dImage, 0, 0, newW, newH)
                    End Try
                    dImage.Dispose()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Records the outer size in FSizeH and FSizeW on every resize, including the ones OnPaint
    ''' makes.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        FSizeH = Me.Height
        FSizeW = Me.Width
    End Sub

    ''' <summary>
    ''' Asks for a memo with the show stopped. An empty answer only restarts the timer. Otherwise
    ''' trailing CR and LF characters are removed one at a time, and text made only of line breaks
    ''' ends up empty and is dropped the same way. The result becomes the window's tooltip.
    ''' </summary>
    Private Sub menuMakeMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMakeMemo.Click
        Dim frmMM As New frmMakeMemo
        ChangeTimer.Stop()
        frmMM.ShowDialog()
        PicMemo = frmMM.tboxMemo.Text
        If PicMemo = "" Then
            ChangeTimer.Start()
            Exit Sub
        End If
        Do
            If PicMemo = "" Then
                ChangeTimer.Start()
                Exit Sub
            End If
            If Asc(Mid(PicMemo, Len(PicMemo), 1)) = 13 Or Asc(Mid(PicMemo, Len(PicMemo), 1)) = 10 Then
                PicMemo = Mid(PicMemo, 1, Len(PicMemo) - 1)
            Else
                Exit Do
            End If
        Loop
        ToolTip1.SetToolTip(Me, PicMemo)
        ChangeTimer.Start()
    End Sub

    ''' <summary>
    ''' Loads a picture's memo into the tooltip from the text file beside it, whose name replaces
    ''' the last four characters with .txt, so D:\A\cat.jpg gives D:\A\cat.txt. Lines are joined
    ''' with CR LF and trailing line breaks are removed. With no such file, or one that is empty or
    ''' holds only line breaks, the Catch shows the picture's path instead.
    ''' </summary>
    Private Sub PutMemo(ByVal ImageFile As String)
        If ImageFile = "" Then Exit Sub
        Dim MemoFileNumber As Integer
        Dim fnam As String
        Dim str As String
        fnam = Mid(ImageFile, 1, Len(ImageFile) - 4)
        MemoFileNumber = FreeFile()
        Try
            FileOpen(MemoFileNumber, fnam & ".txt", OpenMode.Input)
            PicMemo = ""
            Do While Not EOF(MemoFileNumber)
                str = LineInput(MemoFileNumber)
                PicMemo = PicMemo & str & vbCrLf
            Loop
            FileClose(MemoFileNumber)           ' closed before the trim, which throws on an empty memo
            Do
                If Asc(Mid(PicMemo, Len(PicMemo), 1)) = 13 Or Asc(Mid(PicMemo, Len(PicMemo), 1)) = 10 Then
                    PicMemo = Mid(PicMemo, 1, Len(PicMemo) - 1)
                Else
                    Exit Do
                End If
            Loop
        Catch
            PicMemo = ImageFile
        End Try
        ToolTip1.SetToolTip(Me, PicMemo)
    End Sub

    ''' <summary>
    ''' Moves to the previous folder entry, wrapping from the first to the last, and steps at once;
    ''' ChangeTimer_Tick sees the changed path and starts a fresh scan there.
    ''' </summary>
    Private Sub menuGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGoBack.Click
        If FolderIndex - 1 < 0 Then
            FolderIndex = UBound(FolderContent)
        Else
            FolderIndex = FolderIndex - 1
        End If
        Call ChangeTimer_Tick(sender, e)
    End Sub

    ''' <summary>
    ''' Like PageUp: past the last entry, ChangeTimer_Tick wraps to 0.
    ''' </summary>
    Private Sub menuGoNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGoNext.Click
        FolderIndex = FolderIndex + 1
        Call ChangeTimer_Tick(sender, e)
    End Sub

    ''' <summary>
    ''' Writes the settings back and ends the process with End, so no caller continues after this
    ''' call. It also runs as the Closed handler when the window itself is closed.
    ''' </summary>
    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim i As Integer

        SaveSetting("MelsaVel", "WWV", "Width", Me.Width.ToString)
        SaveSetting("MelsaVel", "WWV", "Height", Me.Height.ToString)
        SaveSetting("MelsaVel", "WWV", "Top", Me.Top.ToString)
        SaveSetting("MelsaVel", "WWV", "Left", Me.Left.ToString)
        SaveSetting("MelsaVel", "WWV", "FolderSelected", FolderSelected)
        SaveSetting("MelsaVel", "WWV", "PicSize", MyPicSize.ToString)
        SaveSetting("MelsaVel", "WWV", "Refer", Refer)
        SaveSetting("MelsaVel", "WWV", "Frame", Frame)
        SaveSetting("MelsaVel", "WWV", "ChngTimer", ChngTimer.ToString)
        SaveSetting("MelsaVel", "WWV", "SkipWelcome", SkipWelcome.ToString)
        SaveSetting("MelsaVel", "WWV", "Replay", Replay.ToString)
        SaveSetting("MelsaVel", "WWV", "Finish", Finish.ToString)
        SaveSetting("MelsaVel", "WWV", "Fade", Fade.ToString)
        SaveSetting("MelsaVel", "WWV", "SelectTab", SelectTab.ToString)
        SaveSetting("MelsaVel", "WWV", "FrameRef", FrameRef.ToString)
        ' Stick is stored as the same 0 to 5 codes that OnLoad reads.
        Select Case SelectStick
            Case Stick.NoStick
                i = 0
            Case Stick.UpperLeft
                i = 1
            Case Stick.UpperRight
                i = 2
            Case Stick.LowerLeft
                i = 3
            Case Stick.LowerRight
                i = 4
            Case Stick.Center
                i = 5
        End Select
        SaveSetting("MelsaVel", "WWV", "Stick", i.ToString)
        ' An empty FolderFile is not written, so the last saved name stays.
        If FolderFile <> "" Then SaveSetting("MelsaVel", "WWV", "FolderFile", FolderFile)
        ' The values in this block are written only in Frame mode; in the other modes the stored
        ' ones stay unchanged. Key colours are written only when they equal Red, Green or Blue,
        ' the three names OnLoad can read back, so any other colour leaves the stored name as it
        ' was.
        If Frame = "Frame" Then
            SaveSetting("MelsaVel", "WWV", "FrameFile", FrameFile)
            If FrInTC.Equals(Color.Red) Then SaveSetting("MelsaVel", "WWV", "FrInTC", "Red")
            If FrInTC.Equals(Color.Green) Then SaveSetting("MelsaVel", "WWV", "FrInTC", "Green")
            If FrInTC.Equals(Color.Blue) Then SaveSetting("MelsaVel", "WWV", "FrInTC", "Blue")
            If FrOutTC.Equals(Color.Red) Then SaveSetting("MelsaVel", "WWV", "FrOutTC", "Red")
            If FrOutTC.Equals(Color.Green) Then SaveSetting("MelsaVel", "WWV", "FrOutTC", "Green")
            If FrOutTC.Equals(Color.Blue) Then SaveSetting("MelsaVel", "WWV", "FrOutTC", "Blue")
            SaveSetting("MelsaVel", "WWV", "FrAutoTC", FrAutoTC.ToString)
            SaveSetting("MelsaVel", "WWV", "FBackColor", FBackColor.Name)
            SaveSetting("MelsaVel", "WWV", "FBackImage", FBackImage)
            SaveSetting("MelsaVel", "WWV", "FBackSelectColor", FBackSelectColor.ToString)
            SaveSetting("MelsaVel", "WWV", "FrDrive", FrDrive)
            SaveSetting("MelsaVel", "WWV", "FrDir", FrDir)
            SaveSetting("MelsaVel", "WWV", "FrameFolder", FrameFolder)
            SaveSetting("MelsaVel", "WWV", "FrRandom", FrRandom.ToString)
            SaveSetting("MelsaVel", "WWV", "GetSubFold", GetSubFold.ToString)
            ' Rewrites Frames.txt from FrContent(0) to FrContent(UBound - 1), leaving out the
            ' spare slot that OnLoad added.
            If FrRandom = True Then
                Dim FrFile As Integer
                FrFile = FreeFile()
                FileOpen(FrFile, Application.StartupPath & "\frames\Frames.txt", OpenMode.Output)
                For i = 0 To UBound(FrContent) - 1
                    PrintLine(FrFile, FrContent(i))
                Next
                FileClose(FrFile)
            End If
        End If
        SaveSetting("MelsaVel", "WWV", "StartFolderOn", StartFolderOn.ToString)
        SaveSetting("MelsaVel", "WWV", "StartFolderNum", StartFolderNum.ToString)
        SaveSetting("MelsaVel", "WWV", "EndFolderOn", EndFolderOn.ToString)
        SaveSetting("MelsaVel", "WWV", "EndFolderNum", FolderIndex.ToString)
        End
    End Sub

End Class
