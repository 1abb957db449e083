Partial Class frmEnding
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnReplay As System.Windows.Forms.Button
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents btnSetting As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnReplay = New System.Windows.Forms.Button()
        Me.btnFinish = New System.Windows.Forms.Button()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "最後の画像まで表示しました。どうしますか？"
        '
        'btnReplay
        '
        Me.btnReplay.Location = New System.Drawing.Point(16, 60)
        Me.btnReplay.Name = "btnReplay"
        Me.btnReplay.Size = New System.Drawing.Size(80, 24)
        Me.btnReplay.TabIndex = 1
        Me.btnReplay.Text = "もう一度"
        '
        'btnFinish
        '
        Me.btnFinish.Location = New System.Drawing.Point(104, 60)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(80, 24)
        Me.btnFinish.TabIndex = 2
        Me.btnFinish.Text = "終了"
        '
        'btnSetting
        '
        Me.btnSetting.Location = New System.Drawing.Point(192, 60)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(80, 24)
        Me.btnSetting.TabIndex = 3
        Me.btnSetting.Text = "設定"
        '
        'frmEnding
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 101)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.btnReplay, Me.btnFinish, Me.btnSetting})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnding"
        Me.Text = "わくわくビュー"
        Me.ResumeLayout(False)

    End Sub

End Class
