Imports Chronos.EStockCard

' The trial licence the program grants at its first start (the licence file 001 reads),
' and the expiry rules the main window and login act on.
Public Class LicensingTests

    ''' <summary>A licence manager over licence files of its own (a publisher folder no installation uses).</summary>
    Friend Shared Function NewManager(ByVal app As String) As Licensing.clsLicenseManager
        Dim manager As New Licensing.clsLicenseManager("LicensingTests", app)
        If IO.Directory.Exists(manager.g_licenseFileFolder) Then IO.Directory.Delete(manager.g_licenseFileFolder, True)
        Return manager
    End Function

    <Fact>
    Public Sub FirstStartGrantsAThirtyDayTrialThatIsReadBack()
        Dim manager = NewManager("Trial")
        Assert.Equal(0, manager.LicenseCount)
        Assert.True(manager.CreateTrialLicenseFile(manager.LicenseType, Today, Today.AddDays(30), False))

        Dim reader As New Licensing.clsLicenseManager("LicensingTests", "Trial")
        Assert.True(reader.ReadTrialLicenseFile())
        Assert.True(reader.IsEvalution)
        Assert.Equal("EVAL", reader.LicenseType)
        Assert.False(reader.VerifyTrialExpired())
        Assert.Equal(30, reader.GetTrialRemainingDays())
        Assert.Equal(Nothing, reader.ExtendDate2)
    End Sub

    <Fact>
    Public Sub TrialIsOverAfterExpiryWithTheClockSetBackOrWithoutATrialFile()
        Dim manager = NewManager("Expiry")
        Assert.True(manager.VerifyTrialExpired())

        manager.CreateTrialLicenseFile("EVAL", Today.AddDays(-40), Today.AddDays(-10), True)
        Dim expired As New Licensing.clsLicenseManager("LicensingTests", "Expiry")
        Assert.True(expired.VerifyTrialExpired())
        Assert.Equal(0, expired.GetTrialRemainingDays())

        manager.CreateTrialLicenseFile("EVAL", Today.AddDays(5), Today.AddDays(35), False)
        Dim clockBack As New Licensing.clsLicenseManager("LicensingTests", "Expiry")
        Assert.True(clockBack.VerifyTrialExpired())
    End Sub

    <Fact>
    Public Sub WithoutALicenceFileTheCopyIsTheFreeVersionWithATrialItIsNot()
        Dim manager = NewManager("Reader")
        Licensing.Activation.SetLicenseManager(manager)
        Licensing.Activation.RunLicenseReader()
        Assert.True(Licensing.Activation.g_IsFreeVersion)

        manager.CreateTrialLicenseFile("EVAL", Today, Today.AddDays(30), False)
        Licensing.Activation.RunLicenseReader()
        Assert.False(Licensing.Activation.g_IsFreeVersion)
        Assert.True(manager.IsEvalution)
        ' Inside the trial the licence is valid: the login's downgrade check reads it.
        Assert.True(manager.IsLicenseValid)
    End Sub

End Class
