Imports System.Configuration

' My.Settings and the forms' resources, as the program reads them.
Public Class SettingsAndResourcesTests

    ' My.MySettings is Friend in the program, so the test reaches it by name.
    Private Shared ReadOnly SettingsType As Type =
        GetType(Chronos.EStockCard.XtraFrmLogin).Assembly.GetType("Chronos.EStockCard.My.MySettings", True)

    ' The mobile web service proxy takes its address from its application setting, which points
    ' at this machine; a changed user setting is saved and a new settings instance reads it back.
    <Fact>
    Public Sub SavedUserSettingIsReadBackByANewSettingsInstance()
        Dim proxy As New Chronos.EStockCard.eStockCardMobileWebSrv.Service()
        Assert.StartsWith("http://127.0.0.1:18732/", proxy.Url)

        Dim settings = CType(SettingsType.GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        Dim before = CStr(settings("last_company"))
        Dim company = "Co " & Guid.NewGuid().ToString("N")
        settings("last_company") = company
        settings.Save()
        Try
            Dim fresh = CType(Activator.CreateInstance(SettingsType, True), ApplicationSettingsBase)
            Assert.Equal(company, CStr(fresh("last_company")))
        Finally
            settings("last_company") = before
            settings.Save()
        End Try
    End Sub

    ' A setting left at its default (the administrator's name) still holds it after a save and a reload;
    ' its value is made anew, at its default, whatever an earlier run saved.
    <Fact>
    Public Sub SettingLeftAtItsDefaultKeepsItAfterSaveAndReload()
        Dim settings = CType(SettingsType.GetProperty("Default").GetValue(Nothing), ApplicationSettingsBase)
        Assert.NotNull(settings("default_user"))
        settings.PropertyValues.Remove("default_user")
        settings.PropertyValues.Add(New SettingsPropertyValue(settings.Properties("default_user")))
        settings.Save()
        settings.Reload()
        Assert.Equal("admin", CStr(settings("default_user")))
    End Sub

    ' The login window loads its button images from its .resx.
    <Fact>
    Public Sub LoginWindowLoadsItsImagesFromItsResources()
        Using frm As New Chronos.EStockCard.XtraFrmLogin()
            Dim login = CType(frm.Controls.Find("cmdLogin", True).Single(), DevExpress.XtraEditors.SimpleButton)
            Assert.NotNull(login.Image)
        End Using
    End Sub

End Class
