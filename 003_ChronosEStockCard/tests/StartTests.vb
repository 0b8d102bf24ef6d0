Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' 003's start: server setup, registration, licence, login, main window, reconnect, exit.
Public Class StartTests

    ' J04: the login's steps find the company and the administrator and read its privileges.
    <Fact>
    Public Sub AdministratorLogsInToTheCompany()
        Using session = ProgramSession.Start()
            Assert.True(Globals.g_CompanyID > 0)
            Assert.Equal(ProgramSession.UserID, Globals.g_CurrentUser.UserName)
            Assert.True(Globals.g_CurrentUser.IsPrivilegesCodeAllowed("ADMIN"))
            Assert.True(Globals.g_CurrentUser.IsAdministratorGroup(ProgramSession.UserID))
        End Using
    End Sub

End Class
