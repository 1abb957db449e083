Partial Class frmFolder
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

    Friend WithEvents DriveListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents DirListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents cboxSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tboxMemo As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.DirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.cboxSubFolder = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tboxMemo = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DriveListBox1
        '
        Me.DriveListBox1.Location = New System.Drawing.Point(12, 12)
        Me.DriveListBox1.Name = "DriveListBox1"
        Me.DriveListBox1.Size = New System.Drawing.Size(268, 20)
        Me.DriveListBox1.TabIndex = 0
        '
        'DirListBox1
        '
        Me.DirListBox1.Location = New System.Drawing.Point(12, 36)
        Me.DirListBox1.Name = "DirListBox1"
        Me.DirListBox1.Size = New System.Drawing.Size(268, 152)
        Me.DirListBox1.TabIndex = 1
        '
        'cboxSubFolder
        '
        Me.cboxSubFolder.Location = New System.Drawing.Point(12, 196)
        Me.cboxSubFolder.Name = "cboxSubFolder"
        Me.cboxSubFolder.Size = New System.Drawing.Size(268, 20)
        Me.cboxSubFolder.TabIndex = 2
        Me.cboxSubFolder.Text = "サブフォルダも含める"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 224)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ひと言メモ"
        '
        'tboxMemo
        '
        Me.tboxMemo.Location = New System.Drawing.Point(12, 244)
        Me.tboxMemo.Name = "tboxMemo"
        Me.tboxMemo.Size = New System.Drawing.Size(268, 19)
        Me.tboxMemo.TabIndex = 4
        Me.tboxMemo.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(112, 276)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "決定"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(200, 276)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル"
        '
        'frmFolder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(292, 313)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DriveListBox1, Me.DirListBox1, Me.cboxSubFolder, Me.Label1, Me.tboxMemo, Me.btnOK, Me.btnCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFolder"
        Me.Text = "フォルダの選択"
        Me.ResumeLayout(False)

    End Sub

End Class
