Partial Class frmSetting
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSetting))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbtnFree = New System.Windows.Forms.RadioButton()
        Me.rbtnOriginal = New System.Windows.Forms.RadioButton()
        Me.rbtnMax = New System.Windows.Forms.RadioButton()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pboxFrame = New System.Windows.Forms.PictureBox()
        Me.lboxFrame = New System.Windows.Forms.ListBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabFolder = New System.Windows.Forms.TabPage()
        Me.cboxStartFolder = New System.Windows.Forms.CheckBox()
        Me.lblFolderCount = New System.Windows.Forms.Label()
        Me.lboxFolderFiles = New System.Windows.Forms.ListBox()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnRename = New System.Windows.Forms.Button()
        Me.btnDelete2 = New System.Windows.Forms.Button()
        Me.tboxMemo = New System.Windows.Forms.TextBox()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRegist = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.cboxStartFolderToo = New System.Windows.Forms.CheckBox()
        Me.tabPicDisplay = New System.Windows.Forms.TabPage()
        Me.numTimer = New System.Windows.Forms.NumericUpDown()
        Me.rbtnAsk = New System.Windows.Forms.RadioButton()
        Me.rbtnReplay = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbtnHeight = New System.Windows.Forms.RadioButton()
        Me.rbtnWidth = New System.Windows.Forms.RadioButton()
        Me.rbtnFinish = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtnUpperLeft = New System.Windows.Forms.RadioButton()
        Me.rbtnUpperRight = New System.Windows.Forms.RadioButton()
        Me.rbtnLowerLeft = New System.Windows.Forms.RadioButton()
        Me.rbtnLowerRight = New System.Windows.Forms.RadioButton()
        Me.rbtnNoStick = New System.Windows.Forms.RadioButton()
        Me.rbtnCenter = New System.Windows.Forms.RadioButton()
        Me.tabFrame = New System.Windows.Forms.TabPage()
        Me.gboxFrame = New System.Windows.Forms.GroupBox()
        Me.DriveListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DriveListBox()
        Me.DirListBox1 = New Microsoft.VisualBasic.Compatibility.VB6.DirListBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.rbtnManual = New System.Windows.Forms.RadioButton()
        Me.rbtnAuto = New System.Windows.Forms.RadioButton()
        Me.gboxSetTC = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtnInBlue = New System.Windows.Forms.RadioButton()
        Me.rbtnInGreen = New System.Windows.Forms.RadioButton()
        Me.rbtnInRed = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rbtnOutBlue = New System.Windows.Forms.RadioButton()
        Me.rbtnOutGreen = New System.Windows.Forms.RadioButton()
        Me.rbtnOutRed = New System.Windows.Forms.RadioButton()
        Me.gboxBack = New System.Windows.Forms.GroupBox()
        Me.pboxImage = New System.Windows.Forms.PictureBox()
        Me.rbtnBackColor = New System.Windows.Forms.RadioButton()
        Me.rbtnImage = New System.Windows.Forms.RadioButton()
        Me.pboxColor = New System.Windows.Forms.PictureBox()
        Me.cboxFraming = New System.Windows.Forms.CheckBox()
        Me.cboxRandomFrame = New System.Windows.Forms.CheckBox()
        Me.rbtnStd = New System.Windows.Forms.RadioButton()
        Me.rbtnFrame = New System.Windows.Forms.RadioButton()
        Me.rbtnNone = New System.Windows.Forms.RadioButton()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TabControl1.SuspendLayout()
        Me.tabFolder.SuspendLayout()
        Me.tabPicDisplay.SuspendLayout()
        CType(Me.numTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabFrame.SuspendLayout()
        Me.gboxFrame.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.gboxSetTC.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gboxBack.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(148, 396)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 28)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(224, 396)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 28)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "ｷｬﾝｾﾙ"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(28, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "画像の切換時間"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "（秒）"
        '
        'rbtnFree
        '
        Me.rbtnFree.Location = New System.Drawing.Point(68, 32)
        Me.rbtnFree.Name = "rbtnFree"
        Me.rbtnFree.Size = New System.Drawing.Size(52, 16)
        Me.rbtnFree.TabIndex = 6
        Me.rbtnFree.Text = "自由"
        '
        'rbtnOriginal
        '
        Me.rbtnOriginal.Location = New System.Drawing.Point(68, 72)
        Me.rbtnOriginal.Name = "rbtnOriginal"
        Me.rbtnOriginal.Size = New System.Drawing.Size(80, 16)
        Me.rbtnOriginal.TabIndex = 6
        Me.rbtnOriginal.Text = "元の大きさ"
        '
        'rbtnMax
        '
        Me.rbtnMax.Location = New System.Drawing.Point(68, 100)
        Me.rbtnMax.Name = "rbtnMax"
        Me.rbtnMax.Size = New System.Drawing.Size(72, 16)
        Me.rbtnMax.TabIndex = 6
        Me.rbtnMax.Text = "画面一杯"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "画像ファイル|*.jpg;*.png;*.gif"
        Me.OpenFileDialog1.Title = "壁紙の選択"
        '
        'pboxFrame
        '
        Me.pboxFrame.Location = New System.Drawing.Point(260, 24)
        Me.pboxFrame.Name = "pboxFrame"
        Me.pboxFrame.Size = New System.Drawing.Size(120, 120)
        Me.pboxFrame.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pboxFrame.TabIndex = 1
        Me.pboxFrame.TabStop = False
        '
        'lboxFrame
        '
        Me.lboxFrame.HorizontalScrollbar = True
        Me.lboxFrame.ItemHeight = 12
        Me.lboxFrame.Location = New System.Drawing.Point(128, 20)
        Me.lboxFrame.Name = "lboxFrame"
        Me.lboxFrame.Size = New System.Drawing.Size(124, 124)
        Me.lboxFrame.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabFolder, Me.tabPicDisplay, Me.tabFrame})
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(440, 372)
        Me.TabControl1.TabIndex = 11
        '
        'tabFolder
        '
        Me.tabFolder.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboxStartFolder, Me.lblFolderCount, Me.lboxFolderFiles, Me.btnUp, Me.CheckedListBox1, Me.btnAdd, Me.btnDelete, Me.Label3, Me.btnDown, Me.Label7, Me.btnRename, Me.btnDelete2, Me.tboxMemo, Me.btnDeleteAll, Me.Label8, Me.Label6, Me.Label4, Me.btnRegist, Me.btnEdit, Me.cboxStartFolderToo})
        Me.tabFolder.Location = New System.Drawing.Point(4, 21)
        Me.tabFolder.Name = "tabFolder"
        Me.tabFolder.Size = New System.Drawing.Size(432, 347)
        Me.tabFolder.TabIndex = 4
        Me.tabFolder.Text = "フォルダ"
        '
        'cboxStartFolder
        '
        Me.cboxStartFolder.Location = New System.Drawing.Point(20, 304)
        Me.cboxStartFolder.Name = "cboxStartFolder"
        Me.cboxStartFolder.Size = New System.Drawing.Size(128, 16)
        Me.cboxStartFolder.TabIndex = 21
        Me.cboxStartFolder.Text = "選択フォルダから開始"
        '
        'lblFolderCount
        '
        Me.lblFolderCount.Location = New System.Drawing.Point(240, 304)
        Me.lblFolderCount.Name = "lblFolderCount"
        Me.lblFolderCount.Size = New System.Drawing.Size(64, 12)
        Me.lblFolderCount.TabIndex = 20
        '
        'lboxFolderFiles
        '
        Me.lboxFolderFiles.HorizontalScrollbar = True
        Me.lboxFolderFiles.ItemHeight = 12
        Me.lboxFolderFiles.Location = New System.Drawing.Point(8, 24)
        Me.lboxFolderFiles.Name = "lboxFolderFiles"
        Me.lboxFolderFiles.Size = New System.Drawing.Size(156, 76)
        Me.lboxFolderFiles.TabIndex = 18
        '
        'btnUp
        '
        Me.btnUp.Image = CType(resources.GetObject("btnUp.Image"), System.Drawing.Bitmap)
        Me.btnUp.Location = New System.Drawing.Point(308, 180)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(16, 28)
        Me.btnUp.TabIndex = 16
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.HorizontalScrollbar = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 128)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(296, 172)
        Me.CheckedListBox1.TabIndex = 13
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(348, 160)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(48, 28)
        Me.btnAdd.TabIndex = 14
        Me.btnAdd.Text = "追加"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(348, 240)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(48, 28)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "削除"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "フォルダ"
        '
        'btnDown
        '
        Me.btnDown.Image = CType(resources.GetObject("btnDown.Image"), System.Drawing.Bitmap)
        Me.btnDown.Location = New System.Drawing.Point(308, 212)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(16, 28)
        Me.btnDown.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(212, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "メモ"
        '
        'btnRename
        '
        Me.btnRename.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRename.Location = New System.Drawing.Point(340, 60)
        Me.btnRename.Name = "btnRename"
        Me.btnRename.Size = New System.Drawing.Size(60, 28)
        Me.btnRename.TabIndex = 14
        Me.btnRename.Text = "名前変更"
        '
        'btnDelete2
        '
        Me.btnDelete2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDelete2.Location = New System.Drawing.Point(340, 100)
        Me.btnDelete2.Name = "btnDelete2"
        Me.btnDelete2.Size = New System.Drawing.Size(60, 28)
        Me.btnDelete2.TabIndex = 14
        Me.btnDelete2.Text = "削除"
        '
        'tboxMemo
        '
        Me.tboxMemo.Location = New System.Drawing.Point(168, 24)
        Me.tboxMemo.Multiline = True
        Me.tboxMemo.Name = "tboxMemo"
        Me.tboxMemo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tboxMemo.Size = New System.Drawing.Size(136, 76)
        Me.tboxMemo.TabIndex = 19
        Me.tboxMemo.Text = ""
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Location = New System.Drawing.Point(344, 280)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(56, 28)
        Me.btnDeleteAll.TabIndex = 14
        Me.btnDeleteAll.Text = "全削除"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(180, 304)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "フォルダ数："
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "フォルダファイル"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(212, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 12)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "メモ"
        '
        'btnRegist
        '
        Me.btnRegist.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRegist.Location = New System.Drawing.Point(340, 20)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.Size = New System.Drawing.Size(60, 28)
        Me.btnRegist.TabIndex = 14
        Me.btnRegist.Text = "新規作成"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(348, 200)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(48, 28)
        Me.btnEdit.TabIndex = 14
        Me.btnEdit.Text = "編集"
        '
        'cboxStartFolderToo
        '
        Me.cboxStartFolderToo.Location = New System.Drawing.Point(20, 324)
        Me.cboxStartFolderToo.Name = "cboxStartFolderToo"
        Me.cboxStartFolderToo.Size = New System.Drawing.Size(200, 16)
        Me.cboxStartFolderToo.TabIndex = 21
        Me.cboxStartFolderToo.Text = "再起動時にも選択フォルダから開始"
        '
        'tabPicDisplay
        '
        Me.tabPicDisplay.Controls.AddRange(New System.Windows.Forms.Control() {Me.numTimer, Me.Label1, Me.Label2, Me.GroupBox1, Me.GroupBox2, Me.GroupBox5})
        Me.tabPicDisplay.Location = New System.Drawing.Point(4, 21)
        Me.tabPicDisplay.Name = "tabPicDisplay"
        Me.tabPicDisplay.Size = New System.Drawing.Size(432, 347)
        Me.tabPicDisplay.TabIndex = 0
        Me.tabPicDisplay.Text = "画像表示"
        '
        'numTimer
        '
        Me.numTimer.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numTimer.Location = New System.Drawing.Point(136, 12)
        Me.numTimer.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.numTimer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numTimer.Name = "numTimer"
        Me.numTimer.Size = New System.Drawing.Size(60, 19)
        Me.numTimer.TabIndex = 13
        Me.numTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numTimer.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rbtnAsk
        '
        Me.rbtnAsk.Location = New System.Drawing.Point(164, 24)
        Me.rbtnAsk.Name = "rbtnAsk"
        Me.rbtnAsk.Size = New System.Drawing.Size(68, 24)
        Me.rbtnAsk.TabIndex = 8
        Me.rbtnAsk.Text = "問合せる"
        '
        'rbtnReplay
        '
        Me.rbtnReplay.Location = New System.Drawing.Point(44, 24)
        Me.rbtnReplay.Name = "rbtnReplay"
        Me.rbtnReplay.TabIndex = 8
        Me.rbtnReplay.Text = "最初から繰返す"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox4, Me.rbtnFree, Me.rbtnOriginal, Me.rbtnMax})
        Me.GroupBox1.Location = New System.Drawing.Point(32, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 128)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "画像の大きさ"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnHeight, Me.rbtnWidth})
        Me.GroupBox4.Location = New System.Drawing.Point(148, 20)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(148, 44)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "自由での表示基準"
        '
        'rbtnHeight
        '
        Me.rbtnHeight.Location = New System.Drawing.Point(80, 16)
        Me.rbtnHeight.Name = "rbtnHeight"
        Me.rbtnHeight.Size = New System.Drawing.Size(44, 20)
        Me.rbtnHeight.TabIndex = 0
        Me.rbtnHeight.Text = "高さ"
        '
        'rbtnWidth
        '
        Me.rbtnWidth.Location = New System.Drawing.Point(28, 16)
        Me.rbtnWidth.Name = "rbtnWidth"
        Me.rbtnWidth.Size = New System.Drawing.Size(32, 20)
        Me.rbtnWidth.TabIndex = 0
        Me.rbtnWidth.Text = "幅"
        '
        'rbtnFinish
        '
        Me.rbtnFinish.Location = New System.Drawing.Point(272, 24)
        Me.rbtnFinish.Name = "rbtnFinish"
        Me.rbtnFinish.Size = New System.Drawing.Size(72, 24)
        Me.rbtnFinish.TabIndex = 8
        Me.rbtnFinish.Text = "終了する"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnUpperLeft, Me.rbtnUpperRight, Me.rbtnLowerLeft, Me.rbtnLowerRight, Me.rbtnNoStick, Me.rbtnCenter})
        Me.GroupBox2.Location = New System.Drawing.Point(32, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 88)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "画像位置"
        '
        'rbtnUpperLeft
        '
        Me.rbtnUpperLeft.Location = New System.Drawing.Point(164, 20)
        Me.rbtnUpperLeft.Name = "rbtnUpperLeft"
        Me.rbtnUpperLeft.Size = New System.Drawing.Size(48, 16)
        Me.rbtnUpperLeft.TabIndex = 6
        Me.rbtnUpperLeft.Text = "左上"
        '
        'rbtnUpperRight
        '
        Me.rbtnUpperRight.Location = New System.Drawing.Point(272, 20)
        Me.rbtnUpperRight.Name = "rbtnUpperRight"
        Me.rbtnUpperRight.Size = New System.Drawing.Size(48, 16)
        Me.rbtnUpperRight.TabIndex = 6
        Me.rbtnUpperRight.Text = "右上"
        '
        'rbtnLowerLeft
        '
        Me.rbtnLowerLeft.Location = New System.Drawing.Point(164, 60)
        Me.rbtnLowerLeft.Name = "rbtnLowerLeft"
        Me.rbtnLowerLeft.Size = New System.Drawing.Size(48, 16)
        Me.rbtnLowerLeft.TabIndex = 6
        Me.rbtnLowerLeft.Text = "左下"
        '
        'rbtnLowerRight
        '
        Me.rbtnLowerRight.Location = New System.Drawing.Point(272, 60)
        Me.rbtnLowerRight.Name = "rbtnLowerRight"
        Me.rbtnLowerRight.Size = New System.Drawing.Size(52, 16)
        Me.rbtnLowerRight.TabIndex = 6
        Me.rbtnLowerRight.Text = "右下"
        '
        'rbtnNoStick
        '
        Me.rbtnNoStick.Location = New System.Drawing.Point(44, 40)
        Me.rbtnNoStick.Name = "rbtnNoStick"
        Me.rbtnNoStick.Size = New System.Drawing.Size(80, 16)
        Me.rbtnNoStick.TabIndex = 6
        Me.rbtnNoStick.Text = "指定しない"
        '
        'rbtnCenter
        '
        Me.rbtnCenter.Location = New System.Drawing.Point(224, 40)
        Me.rbtnCenter.Name = "rbtnCenter"
        Me.rbtnCenter.Size = New System.Drawing.Size(48, 16)
        Me.rbtnCenter.TabIndex = 6
        Me.rbtnCenter.Text = "中央"
        '
        'tabFrame
        '
        Me.tabFrame.Controls.AddRange(New System.Windows.Forms.Control() {Me.gboxFrame, Me.rbtnStd, Me.rbtnFrame, Me.rbtnNone})
        Me.tabFrame.Location = New System.Drawing.Point(4, 21)
        Me.tabFrame.Name = "tabFrame"
        Me.tabFrame.Size = New System.Drawing.Size(432, 347)
        Me.tabFrame.TabIndex = 1
        Me.tabFrame.Text = "枠(ﾌﾚｰﾑ)"
        '
        'gboxFrame
        '
        Me.gboxFrame.Controls.AddRange(New System.Windows.Forms.Control() {Me.DriveListBox1, Me.DirListBox1, Me.GroupBox9, Me.gboxSetTC, Me.gboxBack, Me.pboxFrame, Me.lboxFrame, Me.cboxFraming, Me.cboxRandomFrame})
        Me.gboxFrame.Location = New System.Drawing.Point(8, 44)
        Me.gboxFrame.Name = "gboxFrame"
        Me.gboxFrame.Size = New System.Drawing.Size(396, 288)
        Me.gboxFrame.TabIndex = 5
        Me.gboxFrame.TabStop = False
        Me.gboxFrame.Text = "枠の指定"
        '
        'DriveListBox1
        '
        Me.DriveListBox1.Location = New System.Drawing.Point(8, 20)
        Me.DriveListBox1.Name = "DriveListBox1"
        Me.DriveListBox1.Size = New System.Drawing.Size(116, 20)
        Me.DriveListBox1.TabIndex = 11
        '
        'DirListBox1
        '
        Me.DirListBox1.HorizontalExtent = 10
        Me.DirListBox1.HorizontalScrollbar = True
        Me.DirListBox1.IntegralHeight = False
        Me.DirListBox1.Location = New System.Drawing.Point(8, 40)
        Me.DirListBox1.Name = "DirListBox1"
        Me.DirListBox1.Size = New System.Drawing.Size(116, 104)
        Me.DirListBox1.TabIndex = 10
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnManual, Me.rbtnAuto})
        Me.GroupBox9.Location = New System.Drawing.Point(144, 156)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(92, 60)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "透過色の設定"
        '
        'rbtnManual
        '
        Me.rbtnManual.Location = New System.Drawing.Point(12, 36)
        Me.rbtnManual.Name = "rbtnManual"
        Me.rbtnManual.Size = New System.Drawing.Size(72, 16)
        Me.rbtnManual.TabIndex = 0
        Me.rbtnManual.Text = "右の設定"
        '
        'rbtnAuto
        '
        Me.rbtnAuto.Location = New System.Drawing.Point(12, 16)
        Me.rbtnAuto.Name = "rbtnAuto"
        Me.rbtnAuto.Size = New System.Drawing.Size(52, 16)
        Me.rbtnAuto.TabIndex = 0
        Me.rbtnAuto.Text = "自動"
        '
        'gboxSetTC
        '
        Me.gboxSetTC.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox3, Me.GroupBox8})
        Me.gboxSetTC.Location = New System.Drawing.Point(244, 156)
        Me.gboxSetTC.Name = "gboxSetTC"
        Me.gboxSetTC.Size = New System.Drawing.Size(144, 120)
        Me.gboxSetTC.TabIndex = 8
        Me.gboxSetTC.TabStop = False
        Me.gboxSetTC.Text = "透過色の選択"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnInBlue, Me.rbtnInGreen, Me.rbtnInRed})
        Me.GroupBox3.Location = New System.Drawing.Point(12, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 40)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "内側の色"
        '
        'rbtnInBlue
        '
        Me.rbtnInBlue.BackColor = System.Drawing.Color.CornflowerBlue
        Me.rbtnInBlue.Location = New System.Drawing.Point(80, 16)
        Me.rbtnInBlue.Name = "rbtnInBlue"
        Me.rbtnInBlue.Size = New System.Drawing.Size(32, 16)
        Me.rbtnInBlue.TabIndex = 0
        Me.rbtnInBlue.Text = "青"
        '
        'rbtnInGreen
        '
        Me.rbtnInGreen.BackColor = System.Drawing.Color.LimeGreen
        Me.rbtnInGreen.Location = New System.Drawing.Point(44, 16)
        Me.rbtnInGreen.Name = "rbtnInGreen"
        Me.rbtnInGreen.Size = New System.Drawing.Size(32, 16)
        Me.rbtnInGreen.TabIndex = 0
        Me.rbtnInGreen.Text = "緑"
        '
        'rbtnInRed
        '
        Me.rbtnInRed.BackColor = System.Drawing.Color.Red
        Me.rbtnInRed.Location = New System.Drawing.Point(8, 16)
        Me.rbtnInRed.Name = "rbtnInRed"
        Me.rbtnInRed.Size = New System.Drawing.Size(32, 16)
        Me.rbtnInRed.TabIndex = 0
        Me.rbtnInRed.Text = "赤"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnOutBlue, Me.rbtnOutGreen, Me.rbtnOutRed})
        Me.GroupBox8.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(120, 40)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "外側の色"
        '
        'rbtnOutBlue
        '
        Me.rbtnOutBlue.BackColor = System.Drawing.Color.CornflowerBlue
        Me.rbtnOutBlue.Location = New System.Drawing.Point(80, 16)
        Me.rbtnOutBlue.Name = "rbtnOutBlue"
        Me.rbtnOutBlue.Size = New System.Drawing.Size(32, 16)
        Me.rbtnOutBlue.TabIndex = 0
        Me.rbtnOutBlue.Text = "青"
        '
        'rbtnOutGreen
        '
        Me.rbtnOutGreen.BackColor = System.Drawing.Color.LimeGreen
        Me.rbtnOutGreen.Location = New System.Drawing.Point(44, 16)
        Me.rbtnOutGreen.Name = "rbtnOutGreen"
        Me.rbtnOutGreen.Size = New System.Drawing.Size(32, 16)
        Me.rbtnOutGreen.TabIndex = 0
        Me.rbtnOutGreen.Text = "緑"
        '
        'rbtnOutRed
        '
        Me.rbtnOutRed.BackColor = System.Drawing.Color.Red
        Me.rbtnOutRed.Location = New System.Drawing.Point(8, 16)
        Me.rbtnOutRed.Name = "rbtnOutRed"
        Me.rbtnOutRed.Size = New System.Drawing.Size(32, 16)
        Me.rbtnOutRed.TabIndex = 0
        Me.rbtnOutRed.Text = "赤"
        '
        'gboxBack
        '
        Me.gboxBack.Controls.AddRange(New System.Windows.Forms.Control() {Me.pboxImage, Me.rbtnBackColor, Me.rbtnImage, Me.pboxColor})
        Me.gboxBack.Location = New System.Drawing.Point(8, 220)
        Me.gboxBack.Name = "gboxBack"
        Me.gboxBack.Size = New System.Drawing.Size(228, 56)
        Me.gboxBack.TabIndex = 7
        Me.gboxBack.TabStop = False
        Me.gboxBack.Text = "背景"
        '
        'pboxImage
        '
        Me.pboxImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxImage.Location = New System.Drawing.Point(172, 12)
        Me.pboxImage.Name = "pboxImage"
        Me.pboxImage.Size = New System.Drawing.Size(36, 36)
        Me.pboxImage.TabIndex = 8
        Me.pboxImage.TabStop = False
        '
        'rbtnBackColor
        '
        Me.rbtnBackColor.Location = New System.Drawing.Point(16, 24)
        Me.rbtnBackColor.Name = "rbtnBackColor"
        Me.rbtnBackColor.Size = New System.Drawing.Size(32, 16)
        Me.rbtnBackColor.TabIndex = 7
        Me.rbtnBackColor.Text = "色"
        '
        'rbtnImage
        '
        Me.rbtnImage.Location = New System.Drawing.Point(108, 24)
        Me.rbtnImage.Name = "rbtnImage"
        Me.rbtnImage.Size = New System.Drawing.Size(60, 16)
        Me.rbtnImage.TabIndex = 7
        Me.rbtnImage.Text = "イメージ"
        '
        'pboxColor
        '
        Me.pboxColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pboxColor.Location = New System.Drawing.Point(52, 12)
        Me.pboxColor.Name = "pboxColor"
        Me.pboxColor.Size = New System.Drawing.Size(36, 36)
        Me.pboxColor.TabIndex = 8
        Me.pboxColor.TabStop = False
        '
        'cboxFraming
        '
        Me.cboxFraming.Location = New System.Drawing.Point(16, 188)
        Me.cboxFraming.Name = "cboxFraming"
        Me.cboxFraming.Size = New System.Drawing.Size(120, 16)
        Me.cboxFraming.TabIndex = 4
        Me.cboxFraming.Text = "枠の縦横比を維持"
        '
        'cboxRandomFrame
        '
        Me.cboxRandomFrame.Location = New System.Drawing.Point(16, 164)
        Me.cboxRandomFrame.Name = "cboxRandomFrame"
        Me.cboxRandomFrame.Size = New System.Drawing.Size(120, 16)
        Me.cboxRandomFrame.TabIndex = 4
        Me.cboxRandomFrame.Text = "枠をランダムに選ぶ"
        '
        'rbtnStd
        '
        Me.rbtnStd.Location = New System.Drawing.Point(32, 16)
        Me.rbtnStd.Name = "rbtnStd"
        Me.rbtnStd.Size = New System.Drawing.Size(48, 24)
        Me.rbtnStd.TabIndex = 0
        Me.rbtnStd.Text = "標準"
        '
        'rbtnFrame
        '
        Me.rbtnFrame.Location = New System.Drawing.Point(196, 16)
        Me.rbtnFrame.Name = "rbtnFrame"
        Me.rbtnFrame.Size = New System.Drawing.Size(140, 24)
        Me.rbtnFrame.TabIndex = 0
        Me.rbtnFrame.Text = "下記のフレームを付ける"
        '
        'rbtnNone
        '
        Me.rbtnNone.Location = New System.Drawing.Point(96, 16)
        Me.rbtnNone.Name = "rbtnNone"
        Me.rbtnNone.Size = New System.Drawing.Size(84, 24)
        Me.rbtnNone.TabIndex = 0
        Me.rbtnNone.Text = "フレーム無し"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(376, 396)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(60, 28)
        Me.btnEnd.TabIndex = 0
        Me.btnEnd.Text = "終了"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(300, 396)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(60, 28)
        Me.btnHelp.TabIndex = 0
        Me.btnHelp.Text = "ヘルプ"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnAsk, Me.rbtnReplay, Me.rbtnFinish})
        Me.GroupBox5.Location = New System.Drawing.Point(32, 272)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(368, 60)
        Me.GroupBox5.TabIndex = 14
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "表示終了時"
        '
        'frmSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(462, 441)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.btnOK, Me.btnCancel, Me.btnEnd, Me.btnHelp})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.Text = "設定"
        Me.TabControl1.ResumeLayout(False)
        Me.tabFolder.ResumeLayout(False)
        Me.tabPicDisplay.ResumeLayout(False)
        CType(Me.numTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tabFrame.ResumeLayout(False)
        Me.gboxFrame.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.gboxSetTC.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.gboxBack.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rbtnFree As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOriginal As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnMax As System.Windows.Forms.RadioButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pboxFrame As System.Windows.Forms.PictureBox
    Friend WithEvents lboxFrame As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabFolder As System.Windows.Forms.TabPage
    Friend WithEvents cboxStartFolder As System.Windows.Forms.CheckBox
    Friend WithEvents lblFolderCount As System.Windows.Forms.Label
    Friend WithEvents lboxFolderFiles As System.Windows.Forms.ListBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnRename As System.Windows.Forms.Button
    Friend WithEvents btnDelete2 As System.Windows.Forms.Button
    Friend WithEvents tboxMemo As System.Windows.Forms.TextBox
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnRegist As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents cboxStartFolderToo As System.Windows.Forms.CheckBox
    Friend WithEvents tabPicDisplay As System.Windows.Forms.TabPage
    Friend WithEvents numTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbtnAsk As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnReplay As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnHeight As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnWidth As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnFinish As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnUpperLeft As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnUpperRight As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLowerLeft As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLowerRight As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnNoStick As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCenter As System.Windows.Forms.RadioButton
    Friend WithEvents tabFrame As System.Windows.Forms.TabPage
    Friend WithEvents gboxFrame As System.Windows.Forms.GroupBox
    Friend WithEvents DriveListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DriveListBox
    Friend WithEvents DirListBox1 As Microsoft.VisualBasic.Compatibility.VB6.DirListBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAuto As System.Windows.Forms.RadioButton
    Friend WithEvents gboxSetTC As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnInBlue As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnInGreen As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnInRed As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnOutBlue As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOutGreen As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOutRed As System.Windows.Forms.RadioButton
    Friend WithEvents gboxBack As System.Windows.Forms.GroupBox
    Friend WithEvents pboxImage As System.Windows.Forms.PictureBox
    Friend WithEvents rbtnBackColor As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnImage As System.Windows.Forms.RadioButton
    Friend WithEvents pboxColor As System.Windows.Forms.PictureBox
    Friend WithEvents cboxFraming As System.Windows.Forms.CheckBox
    Friend WithEvents cboxRandomFrame As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnStd As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnFrame As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnNone As System.Windows.Forms.RadioButton
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
End Class
