Option Strict Off
Option Explicit On 

Partial Class frmWelcome
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'フォームは、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents btnRegistry As System.Windows.Forms.Button
    Friend WithEvents btnTrial As System.Windows.Forms.Button
    Friend WithEvents tboxKey2 As System.Windows.Forms.TextBox
    Friend WithEvents tboxKey1 As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWelcome))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tboxKey1 = New System.Windows.Forms.TextBox
        Me.tboxKey2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnRegistry = New System.Windows.Forms.Button
        Me.btnTrial = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblAppName = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(112, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "を利用いただき、有難うございます。継続して使用するには、ライセンス登録が必要です。"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'tboxKey1
        '
        Me.tboxKey1.Location = New System.Drawing.Point(44, 124)
        Me.tboxKey1.Name = "tboxKey1"
        Me.tboxKey1.Size = New System.Drawing.Size(88, 19)
        Me.tboxKey1.TabIndex = 2
        Me.tboxKey1.Text = ""
        '
        'tboxKey2
        '
        Me.tboxKey2.Location = New System.Drawing.Point(156, 124)
        Me.tboxKey2.Name = "tboxKey2"
        Me.tboxKey2.Size = New System.Drawing.Size(88, 19)
        Me.tboxKey2.TabIndex = 2
        Me.tboxKey2.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(140, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "-"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(108, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ライセンスキー"
        '
        'btnRegistry
        '
        Me.btnRegistry.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegistry.Location = New System.Drawing.Point(16, 164)
        Me.btnRegistry.Name = "btnRegistry"
        Me.btnRegistry.Size = New System.Drawing.Size(80, 24)
        Me.btnRegistry.TabIndex = 5
        Me.btnRegistry.Text = "ライセンス登録"
        '
        'btnTrial
        '
        Me.btnTrial.Location = New System.Drawing.Point(104, 164)
        Me.btnTrial.Name = "btnTrial"
        Me.btnTrial.Size = New System.Drawing.Size(80, 24)
        Me.btnTrial.TabIndex = 5
        Me.btnTrial.Text = "試用"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(192, 164)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "終了"
        '
        'lblAppName
        '
        Me.lblAppName.Location = New System.Drawing.Point(128, 20)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(112, 16)
        Me.lblAppName.TabIndex = 6
        '
        'frmWelcome
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 207)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblAppName, Me.btnRegistry, Me.Label3, Me.Label2, Me.tboxKey1, Me.PictureBox1, Me.Label1, Me.tboxKey2, Me.btnTrial, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWelcome"
        Me.Text = "ようこそ！"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
