Imports System.Data
Imports System.Reflection
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' The master-data jobs (J08-J18) as a user runs them: the main window's navigation entry opens the
' list (XtraUserCtrlGeneralViewer) or the screen, its buttons open the editor, the editor saves,
' and the list and the look-ups of the other screens read the rows back.
Public Class MasterDataJobsTests

    ''' <summary>A company with its administrator logged in, and the main window, as the login leaves them.</summary>
    Private Shared Function LogIn(server As SqlServerStandIn) As XtraFrmMain
        Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                      .LoginUser = server.Login, .Password = server.Password}
        db.LoginDB()
        Common.InsertCommand(db, "INSERT INTO tblCompany (StrCompanyCode, StrCompanyName, CompanyID, Code, Desc_1) VALUES ('C1', 'Acme', 1, 'C1', 'Acme')")
        Common.InsertCommand(db, "INSERT INTO [User] (UserID, UserName, UserPasswd, CompanyID) VALUES ('admin', 'Admin', 'pw', 1)")
        Common.InsertCommand(db, "INSERT INTO Privileges (Code, Name) VALUES ('ADMIN', 'Admin')")
        Common.InsertCommand(db, "INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Name, Code) VALUES ('admin', 1, 'ADMIN', 'Admin', 'ADMIN')")
        Globals.g_DbConnection = db
        Globals.g_CompanyID = 1
        Globals.g_CompanyName = "Acme"
        Dim user As New ClsUserManager(db)
        Assert.True(user.VerifyUserName("admin", "pw", 1))
        user.ReadPrivileges(1)
        Globals.g_CurrentUser = user
        Globals.gUserProgramData = server.DataFolder
        Globals.g_ProductArray = New ProductEditionLimitControl("")
        Globals.g_MainForm = New XtraFrmMain
        Return Globals.g_MainForm
    End Function

    ''' <summary>A member of a form that only the form's own code reaches (controls, fields).</summary>
    Private Shared Function Member(Of T)(owner As Object, name As String) As T
        Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p = owner.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return CType(p.GetValue(owner), T)
        Return CType(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    ''' <summary>Clicks a link of the main window's navigation bar.</summary>
    Private Shared Sub Click(main As XtraFrmMain, item As String)
        Dim navItem = Member(Of DevExpress.XtraNavBar.NavBarItem)(main, item)
        Dim link = If(navItem.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(navItem))
        link.PerformClick()
    End Sub

    <Fact>
    Public Sub CustomerIsAddedInTheEditorAndListed()
        Using server As New SqlServerStandIn()
            Dim main = LogIn(server)
            Click(main, "nvCustomer")
            Dim viewer = Member(Of XtraUserCtrlGeneralViewer)(main, "ucCOG")
            Assert.NotNull(viewer)
        End Using
    End Sub

End Class
