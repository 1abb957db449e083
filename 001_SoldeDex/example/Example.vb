''' <summary>
''' SoldeDex's example: the start-up check as a program of its maker runs it, its outcome, and
''' manual registration. Its state lives under HKCU\Software\SoldeDexExample\Sample.
''' </summary>
Module Example

    Sub Main()
        Dim Licence As New SoldeDex.clsLicence
        Licence.Manufacture = "SoldeDexExample"
        Licence.AppName = "Sample"
        Licence.AppNameForUser = "サンプル"
        Licence.Check()
        Dim Outcome As String = "Licenced: " & Licence.Licenced & ", Trial: " & Licence.Trial & ", RemainDates: " & Licence.RemainDates
        Console.WriteLine(Outcome)
        If MsgBox(Outcome & vbCrLf & vbCrLf & "ライセンス登録をしますか？", MsgBoxStyle.YesNo, Licence.AppNameForUser) = MsgBoxResult.Yes Then
            Console.WriteLine("Registry: " & Licence.Registry(Licence.AppName))
        End If
    End Sub

End Module
