Imports System.IO

''' <summary>
''' Folder choice for the settings' 追加 and 編集. It opens at FolderSelected with the Memo its
''' caller set; 決定 hands back FolderSelected, Memo, GetSubFold and, with subfolders, PicFolders
''' (the folder, every folder below it, and one spare slot). During the trial no subfolders.
''' </summary>
Public Class frmFolder
    Public Memo As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Canceled = True
        tboxMemo.Text = Memo
        cboxSubFolder.Enabled = Not Trial
        DriveListBox1.Drive = FolderSelected
        DirListBox1.Path = FolderSelected
    End Sub

    Private Sub DriveListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriveListBox1.SelectedIndexChanged
        DirListBox1.Path = DriveListBox1.Drive
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim subFolders() As String
        FolderSelected = DirListBox1.Path
        Memo = tboxMemo.Text
        GetSubFold = cboxSubFolder.Checked
        If GetSubFold Then
            subFolders = Directory.GetDirectories(FolderSelected, "*", SearchOption.AllDirectories)
            ReDim PicFolders(subFolders.Length + 1)
            PicFolders(0) = FolderSelected
            subFolders.CopyTo(PicFolders, 1)
        End If
        Canceled = False
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Canceled = True
        Me.Close()
    End Sub
End Class
