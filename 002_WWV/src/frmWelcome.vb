' Welcome dialog where the user enters a two-part licence key, chooses trial use or exits. The
' outcome stays in the form's public fields for the caller to read after it closes. Its AppName
' and Trial hide the module fields of the same name, so the caller must set AppName before showing
' it.
Option Strict Off
Option Explicit On 

Imports System.Math
Imports SoldeDex.LicenceKeyCheck

Public Class frmWelcome

#Region "変数"
    Public LicenceAgree As Boolean
    Public Trial As Boolean
    Public LicenceKey As String
    Public AppName As String
#End Region

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    Private Sub frmWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppName
        lblAppName.Text = AppName

    End Sub

    Private Sub btnRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistry.Click

        Dim KeyCheck1 As New SoldeDex.LicenceKeyCheck

        LicenceAgree = False

        ' The two boxes are concatenated without a separator: "AB" and "CD" give "ABCD".
        LicenceKey = tboxKey1.Text & tboxKey2.Text

        KeyCheck1.Key = LicenceKey

        LicenceAgree = KeyCheck1.Check(LicenceKey, AppName)

        If LicenceAgree = False Then
            ' Style 48 is the exclamation icon.
            MsgBox("ライセンスキーが間違っています。" _
            , 48, AppName)

        Else
            LicenceAgree = True
            Trial = False
        End If
        ' The dialog closes even after a failed check, leaving LicenceAgree False and Trial
        ' unchanged.
        Me.Close()

    End Sub

    Private Sub btnTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrial.Click
        '試用
        Trial = True

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '終了

        Me.Close()
    End Sub
End Class
