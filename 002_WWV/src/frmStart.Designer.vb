Option Strict Off
Option Explicit On 

Partial Class frmStart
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
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents cboxSkipWelcome As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStart))
        Me.cboxSkipWelcome = New System.Windows.Forms.CheckBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cboxSkipWelcome
        '
        Me.cboxSkipWelcome.BackColor = System.Drawing.Color.Transparent
        Me.cboxSkipWelcome.Location = New System.Drawing.Point(20, 272)
        Me.cboxSkipWelcome.Name = "cboxSkipWelcome"
        Me.cboxSkipWelcome.Size = New System.Drawing.Size(116, 20)
        Me.cboxSkipWelcome.TabIndex = 5
        Me.cboxSkipWelcome.Text = "今後、表示しない"
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Chartreuse
        Me.btnStart.Location = New System.Drawing.Point(172, 268)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(60, 28)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "スタート"
        '
        'frmStart
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.LightCyan
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Bitmap)
        Me.ClientSize = New System.Drawing.Size(410, 310)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnStart, Me.cboxSkipWelcome})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStart"
        Me.Text = "The Slice Show"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
