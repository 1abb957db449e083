' Shows how many trial days remain and lets the user either carry on or register through
' frmLicence. Callers set RemainDates and AppName before showing the form and read LicenceKey and
' LicenceAgree after it closes.
Partial Public Class frmTrial
    Public LicenceAgree As Boolean
    Public Trial As Boolean
    Public LicenceKey As String
    Public RemainDates As Integer
    Public AppName As String

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblExpire.Text = CStr(RemainDates)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub

    Private Sub btnRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistry.Click
        Dim fLic As New frmLicence()
        fLic.AppName = AppName
        fLic.ShowDialog()
        ' These are read only after ShowDialog returns, so they hold whatever frmLicence set
        ' before it closed.
        LicenceKey = fLic.LicenceKey
        LicenceAgree = fLic.LicenceAgree
        Close()
    End Sub
End Class
