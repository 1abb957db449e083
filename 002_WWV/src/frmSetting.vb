' Shows the stored display settings in the form's controls on load and copies the controls' values
' back into the same settings variables when OK is pressed. Folder lists are text files in the
' folders directory under the startup path. In those files, memo lines start with an apostrophe
' and each folder entry starts with 1 or 0 and a comma for its ticked state. Selecting a folder
' file writes the file named in OldName from the current memo and list, then reads the new one.
' UpdateFile rewrites the selected file after each add, delete, edit or move. A second part
' browses a directory for JPG, PNG, GIF and BMP frame images and previews the chosen one.
Imports System.IO

Public Class frmSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position in lboxFolderFiles of the file whose name matches FolderFile, found while listing
    ''' files on load and selected afterwards; it stays 0 when no name matches.
    ''' </summary>
    Public FolderNum As Integer
    ''' <summary>
    ''' Name returned by the file-making dialog and added to lboxFolderFiles as is; the other code
    ''' forms file names by appending .txt to list items.
    ''' </summary>
    Public FolderFileName As String
    Public FolderFileName2 As String
    ''' <summary>
    ''' Lines of tboxMemo taken just before a write, each written with a leading apostrophe.
    ''' </summary>
    Public Memo() As String
    Public List() As String
    ''' <summary>
    ''' File name, with .txt, whose contents the memo and folder list now show; on the next
    ''' selection that file is overwritten from the controls before the new file is read, and empty
    ''' means read without saving.
    ''' </summary>
    Public OldName As String
    Public selFolder As String
    ''' <summary>
    ''' Set only by Cancel.
    ''' </summary>
    Public SetCancel As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Copies each setting into its control, lists the folder files and selects the stored one,
    ''' which loads its folders, then restores the frame directory and the colour and image choices;
    ''' radio buttons with no matching setting value stay as the designer left them.
    ''' </summary>
    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim index As Integer
        Dim pos As Integer
        Dim buf As String
        Dim filePath As String
        Dim folders() As String

        If Replay = True Then
            rbtnReplay.Checked = True
        End If
        If Finish = True Then
            rbtnFinish.Checked = True
        End If
        If Ask = True Then
            rbtnAsk.Checked = True
        End If
        ' Only the Frame option enables the frame picture group, and rbtnFrame_CheckedChanged
        ' keeps this in step later.
        Select Case Frame
            Case "Std"
                rbtnStd.Checked = True
                gboxFrame.Enabled = False
            Case "None"
                rbtnNone.Checked = True
                gboxFrame.Enabled = False
            Case "Frame"
                rbtnFrame.Checked = True
                gboxFrame.Enabled = True
        End Select
        If FrameRef = True Then cboxFraming.Checked = True
        If Refer = "Height" Then rbtnHeight.Checked = True
        If Refer = "Width" Then rbtnWidth.Checked = True
        If FrRandom = True Then cboxRandomFrame.Checked = True
        If SelectStick = Stick.NoStick Then rbtnNoStick.Checked = True
        If SelectStick = Stick.Center Then rbtnCenter.Checked = True
        If SelectStick = Stick.UpperLeft Then rbtnUpperLeft.Checked = True
        If SelectStick = Stick.LowerLeft Then rbtnLowerLeft.Checked = True
        If SelectStick = Stick.UpperRight Then rbtnUpperRight.Checked = True
        If SelectStick = Stick.LowerRight Then rbtnLowerRight.Checked = True
        Select Case MyPicSize
            Case PicSize.Free
                rbtnFree.Checked = True
            Case PicSize.Max
                rbtnMax.Checked = True
            Case PicSize.Original
                rbtnOriginal.Checked = True
        End Select

        ' The timer value goes in through Text, which OK reads back before taking Value.
        numTimer.Text = CStr(ChngTimer)
        ' Reopens the tab that was showing when OK was last pressed.
        TabControl1.SelectedIndex = SelectTab

        index = 0

        ' Each .txt file is one folder list; for ...\folders\Home.txt, buf becomes Home.txt and is
        ' compared with FolderFile, which carries the extension, then the path is cut to
        ' ...\folders\Home and Home is listed.
        folders = Directory.GetFiles(Application.StartupPath & "\" & "folders", "*.txt")
        For Each filePath In folders
            pos = InStrRev(filePath, "\", , CompareMethod.Binary)
            buf = Mid(filePath, pos + 1, Len(filePath) - pos)
            ' index counts only listed names, so FolderNum matches the list position.
            If buf = FolderFile Then FolderNum = index
            pos = InStrRev(filePath, ".", , CompareMethod.Binary)
            filePath = Mid(filePath, 1, pos - 1)
            ' A file named only .txt leaves a path ending in a backslash and is neither listed nor
            ' counted.
            If Strings.Right(filePath, 1) <> "\" Then
                lboxFolderFiles.Items.Add(Path.GetFileName(filePath))
                ' In trial mode only the first listed file is shown.
                If Trial Then
                    Exit For
                End If
                index += 1
            End If
        Next

        If filePath <> "" Then
            ' After the loop, filePath holds the last path found, so a selection is made only when
            ' at least one file exists. Selecting raises SelectedIndexChanged, which fills
            ' CheckedListBox1 before the count below is read.
            lboxFolderFiles.SetSelected(FolderNum, True)
        End If

        ' Read after the selection above has filled the folder list.
        lblFolderCount.Text = CStr(CheckedListBox1.Items.Count)

        ' Restoring drive and directory, then calling the double-click handler directly, fills
        ' lboxFrame so the stored frame file can be found; selecting it previews it through
        ' lboxFrame_SelectedIndexChanged.
        DriveListBox1.Drive = FrDrive
        DirListBox1.Path = FrDir
        DirListBox1_DoubleClick(sender, e)
        For index = 0 To lboxFrame.Items.Count - 1
            If CStr(lboxFrame.Items(index)) = FrameFile Then
                lboxFrame.SelectedIndex = index
                Exit For
            End If
        Next
        If FrAutoTC = True Then
            rbtnAuto.Checked = True
            gboxSetTC.Enabled = False
        Else
            rbtnManual.Checked = True
            gboxSetTC.Enabled = True
        End If

        ' Colours are compared as Color values, so a stored colour other than red, green or blue
        ' leaves these buttons unchanged.
        If FrInTC.Equals(Color.Red) Then rbtnInRed.Checked = True
        If FrInTC.Equals(Color.Green) Then rbtnInGreen.Checked = True
        If FrInTC.Equals(Color.Blue) Then rbtnInBlue.Checked = True
        If FrOutTC.Equals(Color.Red) Then rbtnOutRed.Checked = True
        If FrOutTC.Equals(Color.Green) Then rbtnOutGreen.Checked = True
        If FrOutTC.Equals(Color.Blue) Then rbtnOutBlue.Checked = True

        pboxColor.BackColor = FBackColor
        If FBackImage <> "" Then
            ' A missing or unreadable background image is ignored and the picture box keeps its
            ' earlier picture.
            Try
                pboxImage.Image = Image.FromFile(FBackImage)
            Catch
            End Try
        End If
        If FBackSelectColor = True Then
            rbtnBackColor.Checked = True
        Else
            rbtnImage.Checked = True
        End If
        ' cboxStartFolderToo is cleared here but set again just below from EndFolderOn.
        If StartFolderOn Then
            cboxStartFolder.Checked = True
            cboxStartFolderToo.Checked = False
            ' A stored index outside the folder list makes SelectedIndex throw, so the
            ' start-folder option is switched off and reset to the first folder.
            Try
                CheckedListBox1.SelectedIndex = StartFolderNum
            Catch
                StartFolderOn = False
                cboxStartFolder.Checked = False
                StartFolderNum = 0
            End Try
        End If
        If EndFolderOn Then
            cboxStartFolderToo.Checked = True
        Else
            cboxStartFolderToo.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Refuses to close while no folder file exists, then stores the controls' values in the
    ''' settings, writes the selected folder file and builds FolderContent from the folder list.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lboxFolderFiles.Items.Count = 0 Then
            MsgBox("フォルダファイルを最低１個は、作成してください。", MsgBoxStyle.Exclamation, Module1.AppName)
            Exit Sub
        End If


        ' Under Mono a typed number may be only in Text until the box loses focus: it is taken,
        ' held within the box's limits (1 through 32767, which fit in an Integer).
        If IsNumeric(numTimer.Text) Then numTimer.Value = CDec(Math.Min(Math.Max(CDbl(numTimer.Text), numTimer.Minimum), numTimer.Maximum))
        ChngTimer = CInt(numTimer.Value)
        If rbtnFree.Checked = True Then MyPicSize = PicSize.Free
        If rbtnOriginal.Checked = True Then MyPicSize = PicSize.Original
        If rbtnMax.Checked = True Then MyPicSize = PicSize.Max
        If cboxFraming.Checked = True Then
            FrameRef = True
        Else
            FrameRef = False
        End If
        If rbtnReplay.Checked = True Then
            Replay = True
        Else
            Replay = False
        End If
        If rbtnHeight.Checked = True Then Refer = "Height"
        If rbtnWidth.Checked = True Then Refer = "Width"
        If rbtnStd.Checked = True Then Frame = "Std"
        If rbtnNone.Checked = True Then Frame = "None"
        If rbtnFrame.Checked = True Then Frame = "Frame"
        If rbtnNoStick.Checked = True Then SelectStick = Stick.NoStick
        If rbtnCenter.Checked = True Then SelectStick = Stick.Center
        If rbtnUpperLeft.Checked = True Then SelectStick = Stick.UpperLeft
        If rbtnLowerLeft.Checked = True Then SelectStick = Stick.LowerLeft
        If rbtnUpperRight.Checked = True Then SelectStick = Stick.UpperRight
        If rbtnLowerRight.Checked = True Then SelectStick = Stick.LowerRight
        Replay = rbtnReplay.Checked
        Finish = rbtnFinish.Checked
        Ask = rbtnAsk.Checked
        SelectTab = TabControl1.SelectedIndex
        ' This leaves FolderFile without .txt, but UpdateFile below sets it again with .txt added,
        ' the form Load compares against.
        FolderFile = CStr(lboxFolderFiles.SelectedItem)
        FrameFolder = DirListBox1.Path
        FrameFile = CStr(lboxFrame.SelectedItem)
        If rbtnAuto.Checked = True Then
            FrAutoTC = True
        Else
            FrAutoTC = False
        End If
        Dim index As Integer
        Dim folder As String
        ' FrContent takes every listed frame file name, in list order, for random framing.
        If cboxRandomFrame.Checked Then
            FrRandom = True
            ReDim FrContent(3000)
            For index = 0 To lboxFrame.Items.Count - 1
                FrContent(index) = CStr(lboxFrame.Items(index))
            Next
            ' After the loop index equals the item count, so with 5 frames FrContent keeps indexes
            ' 0 to 5 and the last one is left unset.
            ReDim Preserve FrContent(index)
        Else
            FrRandom = False
        End If
        If rbtnInRed.Checked = True Then FrInTC = Color.Red
        If rbtnInGreen.Checked = True Then FrInTC = Color.Green
        If rbtnInBlue.Checked = True Then FrInTC = Color.Blue
        If rbtnOutRed.Checked = True Then FrOutTC = Color.Red
        If rbtnOutGreen.Checked = True Then FrOutTC = Color.Green
        If rbtnOutBlue.Checked = True Then FrOutTC = Color.Blue
        If cboxFraming.Checked = True Then FrameRef = True
        If rbtnBackColor.Checked = True Then
            FBackSelectColor = True
        Else
            FBackSelectColor = False
        End If

        ' This check runs after the settings above are stored, so when it stops the close those
        ' values have already changed.
        If CheckedListBox1.Items.Count = 0 Then
            MsgBox("フォルダがありません！" & vbCrLf & "追加ボタンでフォルダを追加してください。", MsgBoxStyle.Exclamation, Module1.AppName)
            Exit Sub
        End If

        ' Writes the current memo and folder list to the selected file before FolderContent is
        ' built from the same list.
        UpdateFile()

        ReDim FolderContent(3000)

        For index = 0 To CheckedListBox1.Items.Count - 1
            folder = CStr(CheckedListBox1.Items.Item(index))
            If CheckedListBox1.GetItemChecked(index) = True Then
                ' Entries take the file's form, flag then comma, with spaces trimmed from the item
                ' text.
                FolderContent(index) = "1" & "," & Trim(folder)
            Else
                FolderContent(index) = "0" & "," & Trim(folder)
            End If
        Next

        ' index now equals the item count, so FolderContent ends with one slot per item; 4 items
        ' give indexes 0 to 3.
        ReDim Preserve FolderContent(index - 1)

        FrDrive = DriveListBox1.Drive
        FrDir = DirListBox1.Path
        ' FolderIndex and StartFolderNum take the highlighted folder, which is -1 when none is
        ' highlighted.
        If cboxStartFolder.Checked Then
            StartFolderOn = True
            FolderIndex = CheckedListBox1.SelectedIndex
            StartFolderNum = FolderIndex
        Else
            StartFolderOn = False
        End If

        If cboxStartFolderToo.Checked Then
            EndFolderOn = True
        Else
            EndFolderOn = False
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' Skips everything OK stores; folder files already written, and FolderFile, FBackColor or
    ''' FBackImage set by the handlers, keep their new values.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SetCancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets Ending and records the highlighted folder as the start folder, using the first folder
    ''' when none is highlighted, without storing the other settings.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        FolderIndex = CheckedListBox1.SelectedIndex
        If FolderIndex < 0 Then FolderIndex = 0
        StartFolderNum = FolderIndex

        Ending = True
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim indexInner As Integer
        Dim dlg As New frmFolder
        Dim index As Integer
        index = CheckedListBox1.Items.Count

        ' In trial mode a second folder is refused; Canceled is read here as left by the last
        ' dialog, before this one runs.
        If Canceled = False And Trial = True And index >= 1 Then
            MsgBox("現在トライアル版のため、１つのフォルダのみ設定できます。", MsgBoxStyle.OkOnly, Module1.AppName)
            Exit Sub
        End If

        dlg.ShowDialog()

        If Canceled = False Then
            index = CheckedListBox1.Items.Count

            ' Entries 0 to UBound - 1 of PicFolders are added ticked, so the last slot is not
            ' added; with 2 existing items and UBound 3, three items land at positions 2, 3 and 4.
            If GetSubFold = True Then
                For indexInner = 0 To UBound(PicFolders) - 1
                    CheckedListBox1.Items.Add(PicFolders(indexInner))

                    CheckedListBox1.SetItemChecked(index + indexInner, True)

                Next

            Else
                ' A single folder is stored as folder, two tabs, then the memo; btnEdit splits
                ' items on this form.
                CheckedListBox1.Items.Add(FolderSelected & vbTab & vbTab & dlg.Memo)

                CheckedListBox1.SetItemChecked(index, True)

            End If
            UpdateFile()
        End If
        lblFolderCount.Text = CStr(CheckedListBox1.Items.Count)

    End Sub

    ''' <summary>
    ''' After removal the item above is selected, or the new first item when the top one went, and
    ''' the file is then rewritten.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim index As Integer

        index = CheckedListBox1.SelectedIndex
        If index < 0 Then
            MsgBox("削除するフォルダが選択されていません。", MsgBoxStyle.OkOnly, Module1.AppName)
            Exit Sub
        Else

            CheckedListBox1.Items.RemoveAt(CheckedListBox1.SelectedIndex)
            If index - 1 >= 0 Then
                CheckedListBox1.SetSelected(index - 1, True)
            ElseIf CheckedListBox1.Items.Count > 0 Then
                CheckedListBox1.SetSelected(0, True)
            End If
            UpdateFile()
        End If
        lblFolderCount.Text = CStr(CheckedListBox1.Items.Count)
    End Sub

    ''' <summary>
    ''' Clears the list without rewriting the file; the file is written on the next UpdateFile or
    ''' when another folder file is selected.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        Dim result As MsgBoxResult
        result = MsgBox("全フォルダを削除していいですか？", MsgBoxStyle.YesNo, Module1.AppName)
        Select Case result
            Case MsgBoxResult.Yes
                CheckedListBox1.Items.Clear()
                lblFolderCount.Text = "0"
        End Select
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim position As Integer
        Dim buf As String
        Dim index As Integer

        Dim dlg As New frmFolder
        ' InStr gives 0 when nothing is selected or the item has no tab, and both cases are
        ' refused.
        position = InStr(CStr(CheckedListBox1.SelectedItem), vbTab)
        If position <= 0 Then
            MsgBox("フォルダを選択してください。", MsgBoxStyle.Exclamation, Module1.AppName)
            Exit Sub
        End If
        buf = CStr(CheckedListBox1.SelectedItem)
        ' For "C:\Pics", tab, tab, "Trip" (13 characters) position is 8, the folder becomes
        ' C:\Pics\ and the memo is Mid(buf, 10, 4), which is Trip.
        FolderSelected = Mid(buf, 1, position - 1) & "\"
        position = InStr(buf, vbTab)
        dlg.Memo = Mid(buf, position + 2, Len(buf) - position - 1)
        dlg.ShowDialog()
        index = CheckedListBox1.SelectedIndex
        Dim ItemChecked As Boolean = CheckedListBox1.GetItemChecked(index)
        CheckedListBox1.Items.Item(index) = FolderSelected & vbTab & vbTab & dlg.Memo
        CheckedListBox1.SetItemChecked(index, ItemChecked)      ' replacing the item may clear its tick

        UpdateFile()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim index As Integer
        Dim ItemChecked As Boolean
        index = CheckedListBox1.SelectedIndex
        If index <= 0 Then Exit Sub
        ItemChecked = CheckedListBox1.GetItemChecked(index)
        ' The copy goes in above, pushing the original to index + 1, where it is removed; the tick
        ' is reapplied because the copy is added unticked.
        CheckedListBox1.Items.Insert(index - 1, CheckedListBox1.SelectedItem)
        CheckedListBox1.Items.RemoveAt(index + 1)
        CheckedListBox1.SetSelected(index - 1, True)
        CheckedListBox1.SetItemChecked(index - 1, ItemChecked)
        UpdateFile()
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim index As Integer
        Dim max As Integer
        Dim ItemChecked As Boolean
        max = CheckedListBox1.Items.Count
        index = CheckedListBox1.SelectedIndex
        If index >= max - 1 Or index < 0 Then Exit Sub
        ItemChecked = CheckedListBox1.GetItemChecked(index)
        ' The copy goes in after the next item, then the original is removed; with 4 items and
        ' index 1 the copy lands at 3 and ends at 2.
        CheckedListBox1.Items.Insert(index + 2, CheckedListBox1.SelectedItem)
        CheckedListBox1.Items.RemoveAt(index)
        CheckedListBox1.SetSelected(index + 1, True)
        CheckedListBox1.SetItemChecked(index + 1, ItemChecked)
        UpdateFile()
    End Sub

    ''' <summary>
    ''' Drops one slot from the end of FolderContent with ReDim Preserve; when index is the last
    ''' slot no copy is made and the ReDim alone removes it.
    ''' </summary>
    Private Sub RePack(ByVal index As Integer)
        If index <> UBound(FolderContent) Then
            Array.Copy(FolderContent, index + 1, FolderContent, index, UBound(FolderContent) - index - 1)
        End If
        ReDim Preserve FolderContent(UBound(FolderContent) - 1)
    End Sub

    Private Sub btnRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegist.Click
        Dim dlg As New frmMakeFile

        ' In trial mode a second folder file is refused.
        If Trial = True And lboxFolderFiles.Items.Count >= 1 Then
            MsgBox("現在トライアル版のため、１つのフォルダファイルのみ設定できます。", MsgBoxStyle.OkOnly, Module1.AppName)
            Exit Sub
        End If
        dlg.ShowDialog()
        ' An empty name means nothing was made; selecting the new item raises the selection
        ' handler, which writes the file in OldName and then reads the new one.
        If (dlg.FolderFileName <> "") Then
            tboxMemo.Clear()
            FolderFileName = dlg.FolderFileName
            lboxFolderFiles.Items.Add(FolderFileName)
            lboxFolderFiles.SetSelected(lboxFolderFiles.Items.Count - 1, True)

        End If
    End Sub

    Private Sub btnRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRename.Click
        Dim buf As String
        Dim dlg As New frmRename
        Dim index As Integer

        index = lboxFolderFiles.SelectedIndex
        buf = CStr(lboxFolderFiles.SelectedItem)
        If buf = "" Then
            MsgBox("ファイルが選ばれてません！", MsgBoxStyle.Information, Module1.AppName)
            Exit Sub
        End If
        dlg.FileName = buf

        dlg.ShowDialog()
        If dlg.FileName <> "" Then
            ' The list item is replaced at the same position before the file is renamed on disk,
            ' both names taking .txt.
            lboxFolderFiles.Items.Remove(lboxFolderFiles.SelectedItem)
            lboxFolderFiles.Items.Insert(index, dlg.FileName)
            Rename(System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & buf & ".txt", _
                System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & dlg.FileName & ".txt")
            OldName = ""                                     ' the renamed file is read, and nothing is written back to the old name
            lboxFolderFiles.SelectedIndex = index
        End If
    End Sub

    Private Sub btnDelete2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete2.Click
        Dim result As MsgBoxResult

        If CStr(lboxFolderFiles.SelectedItem) = "" Then
            MsgBox("ファイルが選択されていません！", MsgBoxStyle.OkOnly, Module1.AppName)
            Exit Sub
        End If

        result = MsgBox("本当に削除していいですか？", MsgBoxStyle.YesNo, Module1.AppName)
        Select Case result
            Case MsgBoxResult.Yes
                tboxMemo.Clear()
                ' Kill removes the file before its item leaves the list, and OldName is cleared so
                ' the next selection reads without writing the deleted file back.
                Kill(System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & CStr(lboxFolderFiles.SelectedItem) & ".txt")
                lboxFolderFiles.Items.Remove(lboxFolderFiles.SelectedItem)
                OldName = ""
        End Select
    End Sub

    ''' <summary>
    ''' Swaps the shown folder file: writes the memo and list to OldName when it is set, then reads
    ''' the newly selected file into them; an empty selection just clears both.
    ''' </summary>
    Private Sub lboxFolderFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lboxFolderFiles.SelectedIndexChanged
        Dim filenum As Integer
        Dim Msg As String
        Dim index As Integer

        FolderFile = CStr(lboxFolderFiles.SelectedItem) & ".txt"
        If CStr(lboxFolderFiles.SelectedItem) = "" Then
            tboxMemo.Clear()
            CheckedListBox1.Items.Clear()
            Exit Sub
        End If

        ' The read-only path sets OldName first, so a failed open leaves OldName naming the unread
        ' file and the lists untouched.
        If OldName = "" Then
            OldName = FolderFile
            filenum = FreeFile()
            Try
                FileOpen(filenum, System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & OldName, OpenMode.Input)

            Catch
                Exit Sub

            End Try
            ' "'Trip" adds memo line Trip and "1,C:\Pics" adds C:\Pics ticked, Mid from 3 dropping
            ' flag and comma; empty lines and lines starting otherwise are skipped, and entries
            ' are appended without clearing the list.
            While Not EOF(filenum)
                Msg = LineInput(filenum)


                If Mid(Msg, 1, 1) <> "" And Mid(Msg, 1, 1) = "'" Then
                    tboxMemo.Text &= If(tboxMemo.Text = "", "", vbCrLf) & Mid(Msg, 2, Len(Msg) - 1)
                ElseIf Mid(Msg, 1, 1) = "1" Or Mid(Msg, 1, 1) = "0" Then
                    If Mid(Msg, 1, 1) = "1" Then
                        CheckedListBox1.Items.Add(Mid(Msg, 3, Len(Msg) - 2), True)
                    Else
                        CheckedListBox1.Items.Add(Mid(Msg, 3, Len(Msg) - 2), False)
                    End If
                    ' In trial mode reading stops after the first folder entry.
                    If Trial Then Exit While
                End If

            End While
            FileClose(filenum)
        Else

            If OldName = "" Then Exit Sub

            ' Saves the memo and list to the file last shown, in the same form UpdateFile writes,
            ' before clearing both and reading the new file.
            filenum = FreeFile()
            FileOpen(filenum, System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & OldName, OpenMode.Output)

            Memo = tboxMemo.Lines
            If UBound(Memo) >= 0 Then
                For index = 0 To UBound(Memo)
                    PrintLine(filenum, "'" & Memo(index))
                Next
            End If

            For index = 0 To CheckedListBox1.Items.Count - 1
                Msg = CStr(CheckedListBox1.Items.Item(index))

                If CheckedListBox1.GetItemChecked(index) = True Then
                    PrintLine(filenum, "1" & "," & Msg)

                Else
                    PrintLine(filenum, "0" & "," & Msg)

                End If

            Next
            FileClose(filenum)
            tboxMemo.Clear()
            CheckedListBox1.Items.Clear()
            filenum = FreeFile()
            FileOpen(filenum, System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & FolderFile, OpenMode.Input)
            tboxMemo.Clear()
            While Not EOF(filenum)
                Msg = LineInput(filenum)

                If Mid(Msg, 1, 1) <> "" And Mid(Msg, 1, 1) = "'" Then
                    tboxMemo.Text &= If(tboxMemo.Text = "", "", vbCrLf) & Mid(Msg, 2, Len(Msg) - 1)
                Else
                    If Mid(Msg, 1, 1) = "1" Or Mid(Msg, 1, 1) = "0" Then
                        If Mid(Msg, 1, 1) = "1" Then
                            CheckedListBox1.Items.Add(Mid(Msg, 3, Len(Msg) - 2), True)
                        Else
                            CheckedListBox1.Items.Add(Mid(Msg, 3, Len(Msg) - 2), False)
                        End If
                    End If
                    ' Here the trial stop sits outside the flag test, so in trial mode the first
                    ' line that is not a memo line ends the read.
                    If Trial Then Exit While
                End If
            End While
            FileClose(filenum)
            ' OldName now names the file on screen, the next one to be written back.
            OldName = FolderFile
        End If
        lblFolderCount.Text = CStr(CheckedListBox1.Items.Count)

    End Sub

    ''' <summary>
    ''' Overwrites the selected folder file, Output mode truncating it, with memo lines prefixed by
    ''' an apostrophe and then each folder as 1 or 0, a comma and the item text; memo Trip and a
    ''' ticked item give 'Trip then 1,item.
    ''' </summary>
    Private Sub UpdateFile()
        Dim filenum As Integer
        Dim Msg As String
        Dim index As Integer


        FolderFile = CStr(lboxFolderFiles.SelectedItem) & ".txt"
        filenum = FreeFile()
        FileOpen(filenum, System.Windows.Forms.Application.StartupPath & "\" & "folders" & "\" & FolderFile, OpenMode.Output)

        Memo = tboxMemo.Lines
        ' An empty memo gives a zero-length Lines array with UBound -1, so no memo line is
        ' written.
        If UBound(Memo) >= 0 Then
            For index = 0 To UBound(Memo)
                PrintLine(filenum, "'" & Memo(index))
            Next
        End If

        For index = 0 To CheckedListBox1.Items.Count - 1
            Msg = CStr(CheckedListBox1.Items.Item(index))
            If CheckedListBox1.GetItemChecked(index) = True Then
                PrintLine(filenum, "1" & "," & Msg)
            Else
                PrintLine(filenum, "0" & "," & Msg)
            End If
        Next
        FileClose(filenum)
    End Sub

    Private Sub lboxFrame_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxFrame.SelectedIndexChanged
        Dim msg As String
        msg = CStr(lboxFrame.SelectedItem)
        msg = UCase(Strings.Right(msg, 4))
        ' Only names ending in one of the four image extensions, in any case, are loaded for
        ' preview.
        If msg <> ".JPG" And msg <> ".PNG" And msg <> ".GIF" And msg <> ".BMP" Then Exit Sub
        ' A root such as C:\ already ends in a backslash, which is cut so the joined path has one
        ' separator; backslashes then become the platform separator so the path also opens on
        ' Unix.
        If Strings.Right(DirListBox1.Path, 1) = "\" Then
            msg = Mid(DirListBox1.Path, 1, Len(DirListBox1.Path) - 1)
        Else
            msg = DirListBox1.Path
        End If
        pboxFrame.Image = Image.FromFile((msg & "\" & CStr(lboxFrame.SelectedItem)).Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' The help file sits beside the program; its path is built with backslashes and converted
        ' to the platform separator.
        Dim chm As String = (Application.StartupPath & "\" & "WWV.chm").Replace("\"c, IO.Path.DirectorySeparatorChar)
        ' Mono's shell start does not reach the desktop's opener, so there the opener is named.
        If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & chm & """") Else System.Diagnostics.Process.Start(chm)
    End Sub

    Private Sub pboxColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pboxColor.Click
        ' On cancel the colour stays as it was.
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        pboxColor.BackColor = ColorDialog1.Color
        FBackColor = ColorDialog1.Color
    End Sub

    Private Sub pboxImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pboxImage.Click
        ' On cancel the picture stays as it was.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        FBackImage = OpenFileDialog1.FileName
        If FBackImage <> "" Then
            pboxImage.Image = Image.FromFile(FBackImage)
        End If

    End Sub

    ''' <summary>
    ''' Manual text colours are editable only while automatic colour is off, as Load also sets.
    ''' </summary>
    Private Sub rbtnAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnAuto.CheckedChanged
        If rbtnAuto.Checked = True Then
            gboxSetTC.Enabled = False

        Else
            gboxSetTC.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The background group is usable only while framing is ticked.
    ''' </summary>
    Private Sub cboxFraming_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxFraming.CheckedChanged
        If cboxFraming.Checked = True Then
            gboxBack.Enabled = True

        Else
            gboxBack.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Changing drive moves the directory list to that drive; frames are listed again only on a
    ''' double-click.
    ''' </summary>
    Private Sub DriveListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriveListBox1.SelectedIndexChanged
        DirListBox1.Path = DriveListBox1.Drive
    End Sub

    ''' <summary>
    ''' Also called directly from Load; lists the names of files directly in DirListBox1.Path whose
    ''' last four characters are an image extension in any case, without looking into
    ''' subdirectories.
    ''' </summary>
    Private Sub DirListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirListBox1.DoubleClick
        lboxFrame.Items.Clear()
        Dim filePath As String
        Dim files() As String
        files = Directory.GetFiles(DirListBox1.Path)

        For Each filePath In files

            If UCase(Mid(filePath, Len(filePath) - 3, 4)) = ".JPG" Or
                UCase(Mid(filePath, Len(filePath) - 3, 4)) = ".BMP" Or
                UCase(Mid(filePath, Len(filePath) - 3, 4)) = ".PNG" Or
                UCase(Mid(filePath, Len(filePath) - 3, 4)) = ".GIF" Then
                lboxFrame.Items.Add(Path.GetFileName(filePath))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Keeps the frame picture group usable only with the Frame option, as Load sets it.
    ''' </summary>
    Private Sub rbtnFrame_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnFrame.CheckedChanged
        If rbtnFrame.Checked = True Then
            gboxFrame.Enabled = True

        Else
            gboxFrame.Enabled = False

        End If
    End Sub

End Class
