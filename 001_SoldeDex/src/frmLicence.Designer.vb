Partial Class frmLicence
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
    Friend WithEvents tboxKey1 As System.Windows.Forms.TextBox
    Friend WithEvents tboxKey2 As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tboxKey1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tboxKey2 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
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
        Me.Label1.Size = New System.Drawing.Size(204, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ライセンスキーを入力して［登録］を押してください。"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ライセンスキー"
        '
        'tboxKey1
        '
        Me.tboxKey1.Location = New System.Drawing.Point(20, 88)
        Me.tboxKey1.Name = "tboxKey1"
        Me.tboxKey1.Size = New System.Drawing.Size(112, 19)
        Me.tboxKey1.TabIndex = 3
        Me.tboxKey1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(140, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "-"
        '
        'tboxKey2
        '
        Me.tboxKey2.Location = New System.Drawing.Point(156, 88)
        Me.tboxKey2.Name = "tboxKey2"
        Me.tboxKey2.Size = New System.Drawing.Size(112, 19)
        Me.tboxKey2.TabIndex = 5
        Me.tboxKey2.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(108, 124)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "登録"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(196, 124)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "キャンセル"
        '
        'frmLicence
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 163)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.Label1, Me.Label3, Me.tboxKey1, Me.Label2, Me.tboxKey2, Me.btnOK, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicence"
        Me.Text = "ライセンス登録"
        Me.ResumeLayout(False)

    End Sub

End Class
