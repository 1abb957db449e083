Partial Class frmOver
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

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnRegistry As System.Windows.Forms.Button
    Friend WithEvents tboxKey1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tboxKey2 As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tboxKey1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tboxKey2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRegistry = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(72, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "試用期間が終了しました。"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(72, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(204, 32)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "引続きご使用になるには、ライセンス登録をお願いします。"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(268, 60)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.Text = "ライセンスキー"
        '
        'tboxKey1
        '
        Me.tboxKey1.Location = New System.Drawing.Point(12, 24)
        Me.tboxKey1.Name = "tboxKey1"
        Me.tboxKey1.Size = New System.Drawing.Size(112, 19)
        Me.tboxKey1.TabIndex = 0
        Me.tboxKey1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(128, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "-"
        '
        'tboxKey2
        '
        Me.tboxKey2.Location = New System.Drawing.Point(144, 24)
        Me.tboxKey2.Name = "tboxKey2"
        Me.tboxKey2.Size = New System.Drawing.Size(112, 19)
        Me.tboxKey2.TabIndex = 2
        Me.tboxKey2.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "キーは２つに分けて入力します。"
        '
        'btnRegistry
        '
        Me.btnRegistry.Location = New System.Drawing.Point(108, 168)
        Me.btnRegistry.Name = "btnRegistry"
        Me.btnRegistry.Size = New System.Drawing.Size(80, 24)
        Me.btnRegistry.TabIndex = 5
        Me.btnRegistry.Text = "ライセンス登録"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(196, 168)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル"
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tboxKey1, Me.Label2, Me.tboxKey2})
        '
        'frmOver
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 207)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.Label1, Me.Label4, Me.GroupBox1, Me.Label3, Me.btnRegistry, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOver"
        Me.Text = "試用期間終了"
        Me.ResumeLayout(False)

    End Sub

End Class
