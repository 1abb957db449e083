' Edits the memo text kept beside the file named by ImageFile, at the same path with its last four
' characters swapped for ".txt". Load reads that file line by line into tboxMemo. OK copies the
' text to PicMemo and writes the box's lines back over the file.
Option Strict Off
Option Explicit On 
Partial Public Class frmMakeMemo

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Holds the box's lines as written by the last OK.
    ''' </summary>
    Public Memo() As String

    Private Sub frmMakeMemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblFileName.Text = ImageFile
        Dim FreeFileNo As Integer
        FreeFileNo = FreeFile()
        Dim BufferString As String
        ' Drops the last four characters, e.g. "p\a.jpg" becomes "p\a", to which ".txt" is then
        ' added.
        BufferString = Mid(ImageFile, 1, Len(ImageFile) - 4)
        ' If the memo file is missing or cannot be read, the empty Catch leaves the box as it was
        ' and the form still opens.
        Try
            FileOpen(FreeFileNo, BufferString & ".txt", OpenMode.Input)
            tboxMemo.Clear()
            Do Until EOF(FreeFileNo)
                BufferString = LineInput(FreeFileNo)
                tboxMemo.Text += BufferString & vbCrLf
            Loop
            ' The last line's break is dropped, or a save would keep it as an empty line.
            If tboxMemo.Text <> "" Then tboxMemo.Text = Mid(tboxMemo.Text, 1, Len(tboxMemo.Text) - 2)
            FileClose(FreeFileNo)
        Catch
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim BufferString As String
        Dim index As Integer
        Dim FreeFileNo As Integer
        PicMemo = tboxMemo.Text
        FreeFileNo = FreeFile()
        BufferString = Mid(ImageFile, 1, Len(ImageFile) - 4)
        ' Output mode creates the file or empties an existing one before the lines are written.
        FileOpen(FreeFileNo, BufferString & ".txt", OpenMode.Output)
        Memo = tboxMemo.Lines
        ' An empty box gives an empty Lines array (UBound -1), so nothing is written and the file
        ' is left empty.
        If UBound(Memo) >= 0 Then
            For index = 0 To UBound(Memo)
                PrintLine(FreeFileNo, Memo(index))
            Next
        End If
        FileClose(FreeFileNo)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
