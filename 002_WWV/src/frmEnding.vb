''' <summary>
''' Asked at the end of the show: もう一度 sets Replay, 終了 sets Finish, and 設定 or closing the
''' window sets neither, after which frmMain opens the settings.
''' </summary>
Public Class frmEnding

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnReplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplay.Click
        Replay = True
        Me.Close()
    End Sub

    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        Finish = True
        Me.Close()
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        Me.Close()
    End Sub
End Class
