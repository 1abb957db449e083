Imports SoldeDex
Imports Tests.DialogDriver

<Assembly: Xunit.v3.Parallelization(Mode:=Xunit.Sdk.ParallelMode.None)>

''' <summary>The licence jobs, through clsLicence as the example program joins it.</summary>
Public Class LicenceTests
    Implements IDisposable

    ''' <summary>
    ''' Registry root for every test here; Dispose removes it under Software and under VB and VBA
    ''' Program Settings, where the VB SaveSetting and GetSetting functions keep their values.
    ''' </summary>
    Private Const Maker As String = "SoldeDexTests"

    Private Function NewLicence() As clsLicence
        Return New clsLicence With {.Manufacture = Maker, .AppName = "WWV", .AppNameForUser = "テスト"}
    End Function

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterward, so each test starts
    ''' without the values the previous one left; the False argument lets a missing tree pass
    ''' without an error.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & Maker, False)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\VB and VBA Program Settings\" & Maker, False)
    End Sub

    <Fact>
    Public Sub FirstStartTrialBeginsTheTenDays()
        Dim licence = NewLicence()
        Using driver As New DialogDriver(Click(Of frmWelcome)("btnTrial"))
            licence.Check()
            Assert.Equal(0, driver.Pending)
        End Using
        Assert.True(licence.Trial)
        Assert.False(licence.Licenced)
        ' On the day the trial begins ten days remain, and Hold1 and Hold2 each hold 13
        ' characters.
        Assert.Equal(10, licence.RemainDates)
        Dim reg As New clsRegistry
        Assert.Equal(13, Len(reg.ReadRegKey(Maker & "\WWV\Hold1")))
        Assert.Equal(13, Len(reg.ReadRegKey(Maker & "\WWV\Hold2")))
    End Sub

    <Fact>
    Public Sub FirstStartEndOrAWrongKeyLeavesNeitherLicenceNorTrial()
        Dim licence = NewLicence()
        Using driver As New DialogDriver(Click(Of frmWelcome)("btnCancel"))
            licence.Check()
        End Using
        Assert.False(licence.Trial Or licence.Licenced)
        licence = NewLicence()
        Using driver As New DialogDriver(Click(Of frmWelcome)("btnRegistry", AddressOf WrongKey), Answer())
            licence.Check()
            Assert.Equal({"ライセンスキーが間違っています。"}, Messages)
        End Using
        Assert.False(licence.Trial Or licence.Licenced)
        ' The refused key isn't stored as Hold3.
        Assert.Equal("", New clsRegistry().ReadRegKey(Maker & "\WWV\Hold3"))
    End Sub

    <Fact>
    Public Sub DuringTheTrialTheDaysLeftShowAndRegistrationOpensTheLicenceDialog()
        Using driver As New DialogDriver(Click(Of frmWelcome)("btnTrial"))
            ' This first Check begins the trial, so the next ones find it running.
            NewLicence().Check()
        End Using
        Dim licence = NewLicence()
        Dim daysShown As String = Nothing
        Using driver As New DialogDriver(Click(Of frmTrial)("btnOK", Sub(f) daysShown = Find(f, "lblExpire").Text))
            licence.Check()
        End Using
        ' lblExpire shows the same ten days as RemainDates on the day the trial began.
        Assert.Equal("10", daysShown)
        Assert.True(licence.Trial)
        licence = NewLicence()
        ' From the trial notice, btnRegistry opens frmLicence, and cancelling it leaves the
        ' program unlicensed.
        Using driver As New DialogDriver(Click(Of frmTrial)("btnRegistry"), Click(Of frmLicence)("btnCancel"))
            licence.Check()
            Assert.Equal(0, driver.Pending)
        End Using
        Assert.False(licence.Licenced)
    End Sub

    <Fact>
    Public Sub AfterTheTrialAWrongKeyIsRefusedAndCancelEnds()
        ' Hold1 and Hold2 as the program writes them for a trial begun on 2020-01-01.
        Dim reg As New clsRegistry
        reg.CreateRegKey(Maker & "\WWV\Hold1", "5052105155045")
        reg.CreateRegKey(Maker & "\WWV\Hold2", "1555550520041")
        Dim licence = NewLicence()
        ' A wrong key from frmOver is answered with a message box, and frmOver is offered again,
        ' where btnCancel ends the check.
        Using driver As New DialogDriver(Click(Of frmOver)("btnRegistry", AddressOf WrongKey),
                                         Answer(), Click(Of frmOver)("btnCancel"))
            licence.Check()
            Assert.Equal({"ライセンスキーが間違っています。"}, Messages)
        End Using
        Assert.False(licence.Trial Or licence.Licenced)
    End Sub

    <Fact>
    Public Sub AStoredKeyThatFailsTheCheckEndsInTheExpiryMessage()
        ' A stored key of twelve 2s, which LicenceKeyCheck refuses, counts as no licence, and the
        ' check ends in a single message box.
        Call New clsRegistry().CreateRegKey(Maker & "\WWV\Hold3", "222222222222")
        Dim licence = NewLicence()
        Using driver As New DialogDriver(Answer())
            licence.Check()
            Assert.StartsWith("試用期限が過ぎています", Messages.Single())
        End Using
        Assert.False(licence.Trial Or licence.Licenced)
    End Sub

    <Fact>
    Public Sub ManualRegistrationRefusesAWrongKeyAndCancelReturnsFalse()
        Dim licence = NewLicence()
        Using driver As New DialogDriver(Click(Of frmLicence)("btnOK", AddressOf WrongKey),
                                         Answer(), Click(Of frmLicence)("btnCancel"))
            ' Registry gives False when its dialog is cancelled after a refused key.
            Assert.False(licence.Registry("WWV"))
            Assert.Equal({"ライセンスキーが間違っています。"}, Messages)
        End Using
        Assert.False(licence.Licenced)
    End Sub

End Class
