' Asks for a new name for a text file under the program's "folders" directory. The caller sets
' FileName before showing the form and reads it after close: the new name on OK, "" otherwise.
Option Strict Off
Option Explicit On 
Partial Public Class frmRename

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Public FileName As String

    Private Sub frmRename_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tboxFileName.Text = FileName
        FileName = ""                   ' a close without a name taken by OK is a cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim TestName As String
        ' Dir gives "" when no such file exists, so a nonempty result keeps the form open.
        TestName = Dir(Application.StartupPath + "\folders\" + tboxFileName.Text & ".txt")
        If TestName <> "" Then
            MsgBox("既に同じ名前のファイルがあります！", MsgBoxStyle.OkOnly, AppName)
            Exit Sub
        End If
        FileName = tboxFileName.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        FileName = ""
        Me.Close()
    End Sub

End Class
