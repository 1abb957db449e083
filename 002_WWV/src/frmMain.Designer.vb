Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームは DISPOSE をオーバーライドしてコンポーネント一覧をクリーンアップします。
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
    Friend WithEvents MenuItemFirst As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents menuGoBack As System.Windows.Forms.MenuItem
    Friend WithEvents menuGoNext As System.Windows.Forms.MenuItem
    Friend WithEvents menuMakeMemo As System.Windows.Forms.MenuItem
    Friend WithEvents ChangeTimer As System.Windows.Forms.Timer
    Friend WithEvents FadeOutTimer As System.Windows.Forms.Timer
    Friend WithEvents menuSupport As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents menuCheckLicence As System.Windows.Forms.MenuItem
    Friend WithEvents FadingTimer As System.Windows.Forms.Timer
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItemVersion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSetting As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEnd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItemFirst = New System.Windows.Forms.MenuItem
        Me.menuMakeMemo = New System.Windows.Forms.MenuItem
        Me.MenuItemSetting = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItemHelp = New System.Windows.Forms.MenuItem
        Me.menuCheckLicence = New System.Windows.Forms.MenuItem
        Me.MenuItemVersion = New System.Windows.Forms.MenuItem
        Me.menuSupport = New System.Windows.Forms.MenuItem
        Me.MenuItemEnd = New System.Windows.Forms.MenuItem
        Me.ChangeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FadeOutTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FadingTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.menuGoNext = New System.Windows.Forms.MenuItem
        Me.menuGoBack = New System.Windows.Forms.MenuItem
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItemFirst, Me.menuGoBack, Me.menuGoNext, Me.menuMakeMemo, Me.MenuItemSetting, Me.MenuItem6, Me.MenuItemHelp, Me.menuCheckLicence, Me.MenuItemVersion, Me.menuSupport, Me.MenuItemEnd})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.ShowShortcut = False
        Me.MenuItem1.Text = "メニュー"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'MenuItemFirst
        '
        Me.MenuItemFirst.Index = 2
        Me.MenuItemFirst.Text = "　　最初から(&B)"
        '
        'menuMakeMemo
        '
        Me.menuMakeMemo.Index = 5
        Me.menuMakeMemo.Text = "    ひと言メモ作成(&M)"
        '
        'MenuItemSetting
        '
        Me.MenuItemSetting.Index = 6
        Me.MenuItemSetting.Text = "　　設定(&S)"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 7
        Me.MenuItem6.Text = "-"
        '
        'MenuItemHelp
        '
        Me.MenuItemHelp.Index = 8
        Me.MenuItemHelp.Text = "　　ヘルプ(&H)"
        '
        'menuCheckLicence
        '
        Me.menuCheckLicence.Index = 9
        Me.menuCheckLicence.Text = "　　ライセンス(&L)"
        '
        'MenuItemVersion
        '
        Me.MenuItemVersion.Index = 10
        Me.MenuItemVersion.Text = "　　バージョン(&V)"
        '
        'menuSupport
        '
        Me.menuSupport.Index = 11
        Me.menuSupport.Text = "    オンラインサポート(&C)"
        '
        'MenuItemEnd
        '
        Me.MenuItemEnd.Index = 12
        Me.MenuItemEnd.Text = "    終了(&X)"
        '
        'menuGoNext
        '
        Me.menuGoNext.Index = 4
        Me.menuGoNext.Text = "　　次のフォルダへ(&N)"
        '
        'menuGoBack
        '
        Me.menuGoBack.Index = 3
        Me.menuGoBack.Text = "　　前のフォルダへ(&O)"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(332, 237)
        Me.ContextMenu = Me.ContextMenu1
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(50, 50)
        Me.Name = "frmMain"
        Me.Opacity = 0
        Me.ToolTip1.SetToolTip(Me, "わくわくビュー")
        Me.TransparencyKey = System.Drawing.Color.Green
    End Sub

End Class
