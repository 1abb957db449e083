''' <summary>
''' Joins the two key text boxes and passes the result with AppName to LicenceKeyCheck.Check, so
''' AppName must be set before OK is clicked. A pass sets LicenceAgree and closes the form, while a
''' failure warns and keeps it open. Callers read LicenceAgree and LicenceKey after it closes.
''' </summary>
Public Class frmLicence
    Public LicenceAgree As Boolean
    Public LicenceKey As String
    Public AppName As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim o As New LicenceKeyCheck
        '文字列確認
        LicenceAgree = False
        LicenceKey = tboxKey1.Text & tboxKey2.Text
        o.Key = LicenceKey
        LicenceAgree = o.Check(LicenceKey, AppName)

        If LicenceAgree = False Then
            MsgBox("ライセンスキーが間違っています。", MsgBoxStyle.Exclamation, "承認エラー")
        Else
            LicenceAgree = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
