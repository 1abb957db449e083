' Asks for a name and creates a text file of that name, plus ".txt", under the "folders" directory
' beside the program, writing one comment header line into it. After the form closes, the caller
' reads the created name from FolderFileName.
Option Strict Off
Option Explicit On 
Partial Public Class frmMakeFile

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set to the name without folder or ".txt" only once the file is written; No and Cancel on the
    ''' overwrite prompt set it to "".
    ''' </summary>
    Public FolderFileName As String

    Private Sub frmMakeFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The trailing backslash lets OK build the full path by plain joining, e.g. "...\folders\"
        ' & "abc" & ".txt".
        lblPath.Text = Application.StartupPath & "\folders\"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim FreeFileNo As Integer
        Dim FileName As String
        ' Dir returns "" when no file matches, so a nonempty result means the name is taken.
        FileName = Dir(lblPath.Text & tboxFileName.Text & ".txt")
        'ファイル名の加工
        '拡張子は必ず".txt"
        If FileName <> "" Then          '既に同じファイルがあった場合
            Select Case MsgBox("既に同じ名前のファイルがあります。上書きしてもいいですか？", MsgBoxStyle.YesNoCancel, "ファイル名エラー")
                ' Yes goes on to write the file anew below.
                Case MsgBoxResult.Yes
                ' No leaves the form open so another name can be typed.
                Case MsgBoxResult.No
                    FolderFileName = ""
                    Exit Sub
                Case MsgBoxResult.Cancel
                    FolderFileName = ""
                    tboxFileName.Text = ""
                    Me.Close()
                    Exit Sub
            End Select
        End If
        'ファイルの作成処理
        FreeFileNo = FreeFile()
        ' Output mode empties an existing file, which is how Yes overwrites it.
        FileOpen(FreeFileNo, lblPath.Text & tboxFileName.Text & ".txt", OpenMode.Output)
        'コメント行挿入
        PrintLine(FreeFileNo, "'=== コメント ===")
        FileClose(FreeFileNo)
        '  ファイルを作成したら名前を渡す
        FolderFileName = tboxFileName.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub tboxFileName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tboxFileName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name box runs the same steps as clicking OK.
            btnOK_Click(sender, e)
        End If
    End Sub
End Class
