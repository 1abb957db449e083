''' <summary>
''' Sets the window title to AppName on load, then joins the two key text boxes and checks them
''' against AppName with LicenceKeyCheck.Check. A pass sets LicenceAgree and closes the form. A
''' failure shows a warning captioned with AppName and leaves the form open. Cancel closes it
''' without touching LicenceAgree.
''' </summary>
Public Class frmOver
    Public LicenceAgree As Boolean
    Public Trial As Boolean '試用会員かを設定
    Public LicenceKey As String
    Public AppName As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmOver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName
    End Sub

    Private Sub btnRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistry.Click
        Dim o As New SoldeDex.LicenceKeyCheck
        '文字列確認
        LicenceAgree = False
        LicenceKey = tboxKey1.Text & tboxKey2.Text
        o.Key = LicenceKey
        LicenceAgree = o.Check(LicenceKey, AppName)
        If LicenceAgree = False Then
            MsgBox("ライセンスキーが間違っています。", MsgBoxStyle.Exclamation, AppName)
        Else
            LicenceAgree = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
