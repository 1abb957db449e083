''' <summary>
''' Checks a licence key against the application name, and provides the first-run form where the
''' user enters a key, chooses trial mode or cancels. frmWelcome joins its two text boxes into one
''' key and passes it with AppName to LicenceKeyCheck.Check. It then exposes the outcome through
''' LicenceAgree, Trial and LicenceKey, which the caller reads after the form closes. AppName also
''' names the icon file loaded from the startup folder, while AppNameForUser is only displayed.
''' </summary>
Public Class LicenceKeyCheck

    Public Key As String

    Public Function Check(ByVal Key As String, ByVal AppName As String) As Boolean
        Dim LenAppName, AppName1st, AppName3rd, c0, Key0, Key1 As Integer

        Dim KeyTable(58) As String
        Dim CalcKey(12) As Integer

        ' Every Exit Function returns the Boolean default, False, so each failed test below
        ' rejects the key.
        If Len(Key) < 7 Then Exit Function

        LenAppName = Len(AppName)
        ' The offset from "@" makes "A" give 1 and "C" give 3.
        AppName1st = Asc(Mid$(AppName, 1, 1)) - Asc("@")
        AppName3rd = Asc(Mid$(AppName, 3, 1)) - Asc("@")

        Try
            For c0 = 0 To 57
                If c0 >= 0 And c0 <= 7 Then
                    KeyTable(c0) = Chr(c0 + Asc("2"))
                End If
                If c0 >= 8 And c0 <= 21 Then
                    KeyTable(c0) = Chr(c0 + Asc("A") - 8)
                End If
                If c0 >= 22 And c0 <= 32 Then
                    KeyTable(c0) = Chr(c0 + Asc("P") - 22)
                End If
                If c0 >= 33 And c0 <= 43 Then
                    KeyTable(c0) = Chr(c0 + Asc("a") - 33)
                End If
                If c0 >= 44 And c0 <= 57 Then
                    KeyTable(c0) = Chr(c0 + Asc("m") - 44)
                End If
            Next

            ' Maps each of the first twelve characters to 0–57 by range: "2"–"9" to 0–7, "A"–"N"
            ' to 8–21, "P"–"Z" to 22–32, "a"–"k" to 33–43 and "m"–"z" to 44–57. A key shorter than
            ' twelve makes Asc of an empty string throw, which the Catch turns into False.
            For c0 = 0 To 11
                Key0 = Asc(Mid$(Key, c0 + 1, 1))
                If Key0 >= Asc("2") And Key0 <= Asc("9") Then CalcKey(c0) = Key0 - Asc("2")
                If Key0 >= Asc("A") And Key0 <= Asc("N") Then CalcKey(c0) = Key0 - Asc("9")
                If Key0 >= Asc("P") And Key0 <= Asc("Z") Then CalcKey(c0) = Key0 - Asc(":")
                If Key0 >= Asc("a") And Key0 <= Asc("k") Then CalcKey(c0) = Key0 - Asc("@")
                If Key0 >= Asc("m") And Key0 <= Asc("z") Then CalcKey(c0) = Key0 - Asc("A")
            Next
            Key1 = CalcKey(5) * LenAppName
            If CalcKey(1) <> CInt(Mid$(Format(Key1, "000"), 2, 1)) Then Exit Function
            ' Slots 2 and 6 must sum to 57.
            If CalcKey(6) <> (57 - CalcKey(2)) Then Exit Function
            Key1 = CalcKey(8) + CalcKey(10)
            If CalcKey(7) <> CInt(Mid$(Format(Key1, "000"), 3, 1)) Then Exit Function
            If CalcKey(11) <> CInt(Mid$(Format(CalcKey(7) * AppName1st, "000"), 2, 1)) Then Exit Function
            ' For a sum of 215, Format gives "215", so slot 3 must be 1 and slot 4 must be 5.
            c0 = CalcKey(0) + CalcKey(1) + CalcKey(2) + _
                 CalcKey(5) + CalcKey(6) + CalcKey(7) + _
                 CalcKey(8) + CalcKey(9) + CalcKey(10) + _
                 CalcKey(11) + AppName3rd
            If CalcKey(3) <> CInt(Mid$(Format(c0, "000"), 2, 1)) Then Exit Function
            If CalcKey(4) <> CInt(Mid$(Format(c0, "000"), 3, 1)) Then Exit Function
        Catch
            Return False
        End Try
        Return True
    End Function
End Class

Partial Public Class frmWelcome

    Public LicenceAgree As Boolean
    Public Trial As Boolean
    Public LicenceKey As String
    Public AppName As String
    Public AppNameForUser As String

    Public Sub New()
        MyBase.New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.AppNameForUser & "へようこそ！"
        lblAppName.Text = Me.AppNameForUser
        pboxAppName.Image = System.Drawing.Image.FromFile((Application.StartupPath & "\" & Me.AppName & ".ico").Replace("\"c, IO.Path.DirectorySeparatorChar))
        ' Both flags start False, so closing by any route other than a successful key or Trial
        ' reports neither.
        Trial = False
        LicenceAgree = False
    End Sub


    Private Sub btnRegistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistry.Click
        Dim dLicence As New LicenceKeyCheck()
        LicenceAgree = False
        LicenceKey = tboxKey1.Text & tboxKey2.Text
        dLicence.Key = LicenceKey
        LicenceAgree = dLicence.Check(LicenceKey, AppName)
        If Not LicenceAgree Then
            ' The form still closes after this message, with LicenceAgree left False.
            MsgBox("ライセンスキーが間違っています。", vbExclamation, AppName)
        Else
            LicenceAgree = True
            Trial = False
        End If
        Close()
    End Sub

    Private Sub btnTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrial.Click
        Trial = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

End Class
