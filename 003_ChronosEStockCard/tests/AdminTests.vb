Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Reflection
Imports DevExpress.XtraGrid.Views.Grid
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' Administration and utilities: the screens are opened as the main window's utilities
' tree and navigation links open them, on a database the schema makes, with rows the tests insert.
Public Class AdminTests

    ''' <summary>Answers every message box the screen shows (as a user pressing the button) and keeps their captions and texts.</summary>
    Private NotInheritable Class DialogAnswer
        Implements IDisposable
        Private ReadOnly m_timer As New Timer With {.Interval = 10}
        Public ReadOnly Shown As New List(Of String)
        Public Sub New(answer As DialogResult)
            AddHandler m_timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        If f.GetType().Name = "MessageBoxForm" Then
                            Shown.Add(f.Text & "|" & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                            f.DialogResult = answer
                        End If
                    Next
                End Sub
            m_timer.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            m_timer.Dispose()
        End Sub
    End Class

    ''' <summary>Picks the file in the open-file dialog the screen shows, as a user typing its name and pressing Open.</summary>
    Private NotInheritable Class FilePick
        Implements IDisposable
        Private ReadOnly m_timer As New Timer With {.Interval = 10}
        Public Sub New(file As String)
            AddHandler m_timer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.GetType().Name = "DialogForm").ToArray()
                        Dim dialog = f.GetType().GetField("owner", Flags).GetValue(f)
                        CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(dialog), ComboBox).Text = file
                        f.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Open").PerformClick()
                    Next
                End Sub
            m_timer.Start()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            m_timer.Dispose()
        End Sub
    End Class

    ''' <summary>Runs an action once, when disposed.</summary>
    Friend NotInheritable Class DisposeAction
        Implements IDisposable
        Private m_action As Action
        Public Sub New(action As Action)
            m_action = action
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            If m_action IsNot Nothing Then m_action() : m_action = Nothing
        End Sub
    End Class

    Friend Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>A control or field of a screen (the designer's fields are Friend).</summary>
    Friend Shared Function M(o As Object, name As String) As Object
        Dim t As Type = o.GetType()
        Do While t IsNot Nothing
            Dim p = t.GetProperty(name, Flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(o)
            Dim f = t.GetField(name, Flags Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(o)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(o.GetType().Name, name)
    End Function

    ''' <summary>Calls a screen's own (private) member, as its handlers do.</summary>
    Private Shared Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        Try
            Return o.GetType().GetMethod(name, Flags).Invoke(o, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Points the program at the stand-in as the login leaves it: the connection and company 1.</summary>
    Private Shared Function Connect(server As SqlServerStandIn) As DBsetting
        Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                      .LoginUser = server.Login, .Password = server.Password}
        Assert.Equal("OK", db.TestLogin())
        Globals.g_DbConnection = db
        Globals.g_CompanyID = 1
        Return db
    End Function

    ''' <summary>The program's settings (My.Settings is Friend).</summary>
    Friend Shared Function ProgramSettings() As Configuration.ApplicationSettingsBase
        Return GetType(XtraFrmLogin).Assembly.GetType("Chronos.EStockCard.My.MySettings", True).GetProperty("Default").GetValue(Nothing)
    End Function

    ''' <summary>A text of the program's resources in the language the program runs in (My.Resources is Friend).</summary>
    Private Shared Function Resource(name As String) As String
        Return GetType(XtraFrmLogin).Assembly.GetType("Chronos.EStockCard.My.Resources.Resources", True).GetProperty(name, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
    End Function

    Private Shared Function Sql(server As SqlServerStandIn, text As String) As DataTable
        Using conn As New SqlConnection(server.ConnectionString()), da As New SqlDataAdapter(text, conn)
            Dim t As New DataTable
            da.Fill(t)
            Return t
        End Using
    End Function

    ''' <summary>
    ''' The user manager as the main window's User Manager link opens it (the main window in
    ''' g_MainForm, which its closing clears); disposing puts the main window away.
    ''' </summary>
    Private Shared Function OpenUserManager(ByRef frm As XtraFrmUserManager) As DisposeAction
        Globals.g_MainForm = New XtraFrmMain
        ClickUserManagerLink()
        frm = Globals.g_MainForm.frmUserManager
        Return New DisposeAction(Sub() Globals.g_MainForm = Nothing)
    End Function

    Private Shared Sub ClickUserManagerLink()
        Dim nav = CType(M(Globals.g_MainForm, "NvUserManager"), DevExpress.XtraNavBar.NavBarItem)
        Dim link = If(nav.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(nav))
        link.PerformClick()
    End Sub

    ' A group is given a privilege, a new user is put in it, and Save writes them; the new
    ' user then logs in at the login window (XtraFrmLogin.LoginToSystem: a wrong password is
    ' refused) and holds the group's privilege, not the administrator's.
    <Fact>
    Public Sub NewUserLogsInWithTheGroupsPrivileges()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('STOCK_TAKE_NEW', 'New stock take')")
            Dim frm As XtraFrmUserManager = Nothing
            Using answers As New DialogAnswer(DialogResult.Yes), main = OpenUserManager(frm)
                M(frm, "txtGroupName").Text = "Counters"
                M(frm, "txtGroupDesc").Text = "Stock counters"
                M(frm, "cmdAddGroup").PerformClick()
                Dim groups = CType(M(frm, "GridViewGroup"), GridView)
                groups.FocusedRowHandle = Enumerable.Range(0, groups.RowCount).Single(Function(i) CStr(groups.GetRowCellValue(i, "GroupName")) = "Counters")
                ' The privilege tree's node for the code, ticked (tvPrivileges_AfterCheck).
                Run(frm, "AddRemovePrivileges", New TreeNode("New stock take") With {.Tag = "STOCK_TAKE_NEW"}, "Add")
                ' Saved first: a membership is written as the group's privileges already saved.
                M(frm, "cmdSave").PerformClick()

                M(frm, "cmdClearUser").PerformClick()
                M(frm, "txtUserId").Text = "ann"
                M(frm, "txtPassword").Text = "pw1"
                M(frm, "txtUserRetypePassword").Text = "pw1"
                M(frm, "txtRealName").Text = "Ann Smith"
                M(frm, "cmdAddUser").PerformClick()
                Dim users = CType(M(frm, "GridViewUser"), GridView)
                users.FocusedRowHandle = Enumerable.Range(0, users.RowCount).Single(Function(i) CStr(users.GetRowCellValue(i, "userID")) = "ann")
                M(frm, "XtraTabControlUserDetail").SelectedTabPage = M(frm, "XtraTabPageGroup")
                Dim allGroups = M(frm, "lsAllGroup")
                allGroups.SelectedIndex = Enumerable.Range(0, allGroups.Items.Count).Single(Function(i) allGroups.Items(i).ToString() = "Counters")
                M(frm, "cmdMoveRight").PerformClick()
                M(frm, "cmdSave").PerformClick()
                ' Closed, the main window lets it go; the link opens a new one.
                frm.Close()
                Assert.True(frm.IsDisposed)
                Assert.Null(Globals.g_MainForm.frmUserManager)
                ClickUserManagerLink()
                Assert.True(Globals.g_MainForm.frmUserManager.Visible)
                Globals.g_MainForm.frmUserManager.Close()
            End Using
            Assert.Equal("Ann Smith", session.Scalar("SELECT RealName FROM [User] WHERE UserID = 'ann'"))

            Globals.g_CurrentUserID = Nothing
            Globals.g_CompanyID = 0
            Using login As New XtraFrmLogin(), answers As New DialogAnswer(DialogResult.OK)
                M(login, "cmbCompany").Text = ProgramSession.CompanyName
                M(login, "txtUserID").Text = "ann"
                M(login, "txtPassword").Text = "wrong"
                login.LoginToSystem()
                Assert.False(login.LoginOK)
                Assert.Null(Globals.g_CurrentUserID)
                M(login, "txtPassword").Text = "pw1"
                login.LoginToSystem()
                Assert.True(login.LoginOK)
            End Using
            Assert.Equal("ann", Globals.g_CurrentUser.UserID)
            Assert.True(Globals.g_CurrentUser.IsPrivilegesCodeAllowed("STOCK_TAKE_NEW"))
            Assert.False(Globals.g_CurrentUser.IsPrivilegesCodeAllowed("ADMIN"))
            ' A membership of another company's Administrator group makes no administrator here.
            session.Execute("INSERT INTO VerifyGroupForUser VALUES ('ann', @p0, 'Administrator', 'Admin', 'ADMIN')", Globals.g_CompanyID + 1)
            Assert.False(Globals.g_CurrentUser.IsAdministratorGroup("ann"))
            Assert.True(Globals.g_CurrentUser.IsAdministratorGroup(ProgramSession.UserID))
        End Using
    End Sub

    ' The user manager's checks: a password typed twice differently adds no user, nor does a login
    ' already taken; only the user typed right is written by the save. Remove User takes the
    ' focused user and stops at its check that the user removed is not the last: it reads a Group
    ' column the user rows lack and IDs nothing assigns (mstrTempUserID, mstrCurrentUserID,
    ' XtraFrmUserManager.SaveAndClearButtons.vb:255-258), so nothing is removed.
    <Fact>
    Public Sub MistypedPasswordOrTakenLoginAddsNoUser()
        Using server As New SqlServerStandIn()
            Connect(server)
            Sql(server, "INSERT INTO [User] (UserID, UserPasswd, RealName, CompanyID) VALUES ('bob', 'pw', 'Bob', 1)")
            Dim frm As XtraFrmUserManager = Nothing
            Using answers As New DialogAnswer(DialogResult.Yes), main = OpenUserManager(frm)
                For Each typed In {({"carl", "pw1", "pw2"}), ({"bob", "pw1", "pw1"}), ({"dora", "pw1", "pw1"})}
                    M(frm, "cmdClearUser").PerformClick()
                    M(frm, "txtUserId").Text = typed(0)
                    M(frm, "txtPassword").Text = typed(1)
                    M(frm, "txtUserRetypePassword").Text = typed(2)
                    M(frm, "txtRealName").Text = "Someone"
                    M(frm, "cmdAddUser").PerformClick()
                Next
                M(frm, "cmdSave").PerformClick()
                CType(M(frm, "GridViewUser"), GridView).FocusedRowHandle = 0
                Assert.Contains("Group", Assert.Throws(Of ArgumentException)(Sub() M(frm, "cmdRemoveUser").PerformClick()).Message)
                frm.Close()
            End Using
            Dim users = Sql(server, "SELECT UserID FROM [User] ORDER BY UserID").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString())
            Assert.Equal({"bob", "dora"}, users.ToArray())
        End Using
    End Sub

    ' A picture set for the user (Set Picture, a file picked) and a new password typed twice on
    ' the user's Password tab are applied and saved: the login takes the new password and refuses
    ' the old, and the user manager opened again shows the picture. A group removed goes with its
    ' privileges and members. Opened from the resource centre's User Manager node, in its tab: the
    ' tab's Close with the changes unsaved asks, and Yes saves them; the node then opens a new one.
    ' Remove Picture then clears the picture, and the save keeps the user without one.
    <Fact>
    Public Sub ChangedPasswordAndRemovedGroupAreSaved()
        Using session = ProgramSession.Start()
            Dim picture = IO.Path.Combine(session.Server.DataFolder, "face.png")
            Using bmp As New Drawing.Bitmap(4, 4)
                bmp.Save(picture, Drawing.Imaging.ImageFormat.Png)
            End Using
            ' The picture is kept under the user's data folder.
            Dim dataHome = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(session.Server.DataFolder, "home"))
            session.Execute("INSERT INTO UserGroup (GroupName, GroupDesc, CompanyID) VALUES ('Counters', 'c', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO GroupPrivilege (CompanyID, OwnerCompanyID, GroupName, PrivilegesCode) VALUES (@p0, @p0, 'Counters', 'STOCK_TAKE_NEW')", Globals.g_CompanyID)
            session.Execute("INSERT INTO VerifyGroupForUser SELECT @p1, @p0, 'Counters', 'New stock take', 'STOCK_TAKE_NEW'", Globals.g_CompanyID, ProgramSession.UserID)
            Using answers As New DialogAnswer(DialogResult.Yes), tabs = MainWindowWithTabs(New List(Of Exception)),
                  putBack As New DisposeAction(Sub() Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome))
                Dim main = Globals.g_MainForm
                main.CallSettingsScreen("String_FrmMain_tvRC_ndSYS_nd18_Text")
                Dim frm = main.frmUserManager
                CType(M(frm, "GridViewUser"), GridView).FocusedRowHandle = 0
                Using pick As New FilePick(picture)
                    M(frm, "cmdSetPic").PerformClick()
                End Using
                M(frm, "XtraTabControlUserDetail").SelectedTabPage = M(frm, "XtraTabPagePassword")
                M(frm, "txtNewPassword").Text = "new-pw"
                M(frm, "txtretypePassword").Text = "new-pw"
                M(frm, "cmdApplyNewPass").PerformClick()
                Dim groups = CType(M(frm, "GridViewGroup"), GridView)
                groups.FocusedRowHandle = Enumerable.Range(0, groups.RowCount).Single(Function(i) CStr(groups.GetRowCellValue(i, "GroupName")) = "Counters")
                M(frm, "cmdRemoveGroup").PerformClick()
                answers.Shown.Clear()
                M(frm, "cmdClose").PerformClick()
                Assert.Equal({Resource("Msg_Title_QUES") & "|Yes No Cancel", Resource("Msg_Title_INFO") & "|OK"}, answers.Shown)
                Assert.True(frm.IsDisposed)
                main.CallSettingsScreen("String_FrmMain_tvRC_ndSYS_nd18_Text")
                Assert.True(main.frmUserManager.Visible)
                CType(M(main.frmUserManager, "GridViewUser"), GridView).FocusedRowHandle = 0
                Assert.NotNull(M(main.frmUserManager, "UserPic").Image)
                Assert.NotEqual(0L, CLng(session.Scalar("SELECT PictureID FROM [User] WHERE UserID = @p0", ProgramSession.UserID)))
                M(main.frmUserManager, "cmdRemovePic").PerformClick()
                Assert.Null(M(main.frmUserManager, "UserPic").Image)
                M(main.frmUserManager, "cmdSave").PerformClick()
            End Using
            Assert.Equal(0L, CLng(session.Scalar("SELECT PictureID FROM [User] WHERE UserID = @p0", ProgramSession.UserID)))
            Dim login As New ClsUserManager(session.Db)
            Assert.False(login.VerifyUserName(ProgramSession.UserID, ProgramSession.Password, Globals.g_CompanyID))
            Assert.True(login.VerifyUserName(ProgramSession.UserID, "new-pw", Globals.g_CompanyID))
            Assert.Equal(0, session.Scalar("SELECT COUNT(*) FROM UserGroup WHERE GroupName = 'Counters'"))
            Assert.Equal(0, session.Scalar("SELECT COUNT(*) FROM GroupPrivilege WHERE GroupName = 'Counters'"))
            Assert.Equal(0, session.Scalar("SELECT COUNT(*) FROM VerifyGroupForUser WHERE GroupName = 'Counters'"))
        End Using
    End Sub

    ' The group's Members page puts a user into the group, and Save gives the user the group's
    ' privileges and keeps the description typed on the group's page (left for the Members page);
    ' the administrator can't be taken out of the Administrator group (the user manager's own check
    ' against the default user; the test host's Mono user.config keeps that setting blank, so it is
    ' read at its shipped default).
    <Fact>
    Public Sub GroupsMembersPageAddsAUserAndTheAdministratorStaysInItsGroup()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO Privileges (Code, Name) VALUES ('STOCK_TAKE_NEW', 'New stock take')")
            session.Execute("INSERT INTO UserGroup (GroupName, GroupDesc, CompanyID) VALUES ('Counters', 'c', @p0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO GroupPrivilege (CompanyID, OwnerCompanyID, GroupName, PrivilegesCode) VALUES (@p0, @p0, 'Counters', 'STOCK_TAKE_NEW')", Globals.g_CompanyID)
            session.Execute("INSERT INTO [User] (UserID, UserName, UserPasswd, RealName, CompanyID) VALUES ('bob', 'bob', 'pw', 'Bob', @p0)", Globals.g_CompanyID)
            Dim settings = ProgramSettings()
            settings("default_user") = settings.Properties("default_user").DefaultValue
            Dim frm As XtraFrmUserManager = Nothing
            Using answers As New DialogAnswer(DialogResult.OK), main = OpenUserManager(frm)
                CType(M(frm, "GridViewUser"), GridView).FocusedRowHandle = 0
                M(frm, "XtraTabControlUserDetail").SelectedTabPage = M(frm, "XtraTabPageGroup")
                Dim userGroups = M(frm, "lsSelectedGroup")
                userGroups.SelectedIndex = 0
                M(frm, "cmdMoveLeft").PerformClick()
                Assert.Equal({Resource("Msg_Title_ERR") & "|OK"}, answers.Shown)
                Assert.Equal("Administrator", CStr(Assert.Single(CType(userGroups.Items, IEnumerable).Cast(Of Object)())))

                M(frm, "XtraTabControl").SelectedTabPage = M(frm, "XtraTabPageMainGroup")
                Dim groups = CType(M(frm, "GridViewGroup"), GridView)
                groups.FocusedRowHandle = Enumerable.Range(0, groups.RowCount).Single(Function(i) CStr(groups.GetRowCellValue(i, "GroupName")) = "Counters")
                M(frm, "txtGroupDesc").Text = "Counting staff"
                M(frm, "XtraTabControlGroup").SelectedTabPage = M(frm, "XtraTabPageGroupMember")
                Dim allUsers = M(frm, "LsAlluser")
                allUsers.SelectedItem = "bob"
                M(frm, "cmdGrpMoveRight").PerformClick()
                Assert.Equal("bob", CStr(Assert.Single(CType(M(frm, "LsSelectedUser").Items, IEnumerable).Cast(Of Object)())))
                M(frm, "cmdSave").PerformClick()
                frm.Close()
            End Using
            Assert.Equal("STOCK_TAKE_NEW", session.Scalar("SELECT Code FROM VerifyGroupForUser WHERE UserID = 'bob' AND GroupName = 'Counters'"))
            Assert.Equal("Counting staff", session.Scalar("SELECT GroupDesc FROM UserGroup WHERE GroupName = 'Counters'"))
            Assert.NotEqual(0, session.Scalar("SELECT COUNT(*) FROM VerifyGroupForUser WHERE UserID = @p0 AND GroupName = 'Administrator'", ProgramSession.UserID))
        End Using
    End Sub

    ' The user manager's Load builds the privilege tree from the modules and their privileges
    ' it reads (ADM_MODULE, ModuleDetail): the designer's nodes go and the root is added, then it
    ' stops at the tree's column names, which it takes from resources no resx has
    ' (LocRM.GetString("LocPrivilegeName"), XtraFrmUserManager.PrivilegesTreeAndUserInfo.vb:48).
    <Fact>
    Public Sub PrivilegeTreeIsBuiltFromTheModulesUpToItsColumnNameResources()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO ADM_MODULE (Name, Active) VALUES ('Stock', 1)")
            session.Execute("INSERT INTO ModuleDetail (Code, Name, Priority) VALUES ('STOCK_TAKE_NEW', 'New stock take', 1)")
            Dim faults As New List(Of Exception)
            Using answers As New DialogAnswer(DialogResult.OK), tabs = MainWindowWithTabs(faults)
                ClickUserManagerLink()
                Dim frm = Globals.g_MainForm.frmUserManager
                Assert.Contains("BuildPrivilegesTree", Assert.Single(faults).StackTrace)
                Assert.Empty(CType(M(frm, "tvPrivileges"), TreeView).Nodes(0).Nodes)
                frm.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The main window (g_MainForm) with its tab control on a shown window, so the screens its
    ''' navigation puts in tabs load; faults their Load raises are kept in faults. Disposing puts it away.
    ''' </summary>
    Friend Shared Function MainWindowWithTabs(faults As List(Of Exception)) As DisposeAction
        Dim main As New XtraFrmMain
        Globals.g_MainForm = main
        Dim host As New Form
        host.Controls.Add(CType(M(main, "XtraTabControlMain"), Control))
        host.Show()
        Dim keep As Threading.ThreadExceptionEventHandler = Sub(o, ev) faults.Add(ev.Exception)
        AddHandler Application.ThreadException, keep
        Return New DisposeAction(Sub()
                                     RemoveHandler Application.ThreadException, keep
                                     host.Dispose()
                                     Globals.g_MainForm = Nothing
                                 End Sub)
    End Function

    ' The resource centre's System Setting node opens the settings in their tab. Load stops at
    ' the tax schemes' blank SQL (Common.LookupTaxScheme, Common.ReportSupplierAndCustomerLookups.vb:461), so the saved settings
    ' are not read and the buttons keep the main window's captions (cmdClose reads Save). Save
    ' first wants a language; with one chosen it stops at the sequence check, whose first table
    ' (Cash_Sales, XtraFrmSystemSetting.Validation.vb:53; Common.LookupSequenceNoTable) no schema holds,
    ' before Table_System is written.
    <Fact>
    Public Sub SystemSettingsOpenFromTheTreeAndTheirSaveStopsAtTheSequenceCheck()
        Using session = ProgramSession.Start()
            Globals.gUserProgramData = session.Server.DataFolder
            Dim faults As New List(Of Exception)
            Using answers As New DialogAnswer(DialogResult.OK), tabs = MainWindowWithTabs(faults)
                Dim main = Globals.g_MainForm
                main.CallSettingsScreen("String_FrmMain_tvRC_ndSYS_nd17_Text")
                Dim frm As XtraFrmSystemSetting = M(main, "frmSysSetting")
                Assert.True(frm.Visible)
                Assert.Contains("LookupTaxScheme", Assert.Single(faults).StackTrace)
                Dim save = M(frm, "cmdClose")
                Assert.Equal("Save", save.Text)
                save.PerformClick()
                Assert.Equal({Resource("Msg_Title_ERR") & "|OK"}, answers.Shown)
                M(frm, "cmbLanguage").Text = "English (English)"
                M(frm, "txtQuotePrefix").Text = "QT"
                Assert.Contains("Invalid object name 'Cash_Sales'", Assert.Throws(Of SqlException)(Sub() save.PerformClick()).Message)
            End Using
            Assert.Equal(0, session.Scalar("SELECT COUNT(*) FROM Table_System"))
        End Using
    End Sub

    ' The system settings' layout tools keep the user's layouts on the server: Save Grid
    ' Layout stores each layout file of the user's GridView folder (named grid|edition) as a blob
    ' with its grid, Remove Grid Layout empties the folder and Load Grid Layout writes each stored
    ' layout back under the grid's name; screen layouts likewise (VAScreenLayout reads what Save
    ' Layout wrote). They run although Load stopped at the tax schemes.
    <Fact>
    Public Sub LayoutsAreSavedOnTheServerAndLoadedBack()
        Using session = ProgramSession.Start()
            Globals.gUserProgramData = session.Server.DataFolder
            Dim dataHome = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(session.Server.DataFolder, "home"))
            Dim faults As New List(Of Exception)
            Using answers As New DialogAnswer(DialogResult.Yes), tabs = MainWindowWithTabs(faults),
                  putBack As New DisposeAction(Sub() Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome))
                Globals.g_MainForm.CallSettingsScreen("String_FrmMain_tvRC_ndSYS_nd17_Text")
                Dim frm As XtraFrmSystemSetting = M(Globals.g_MainForm, "frmSysSetting")
                Dim grids = IO.Path.Combine(CStr(GetType(XtraFrmSystemSetting).GetProperty("gstrUserFolder", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)), "GridView")
                IO.Directory.CreateDirectory(grids)
                IO.File.WriteAllText(IO.Path.Combine(grids, "7|1_dvDesktop.xml"), "<layout grid='7'/>")
                IO.File.WriteAllText(IO.Path.Combine(grids, "8|2_dvDesktop.xml"), "<layout edition='2'/>")
                M(frm, "cmdSaveGridLayoutIntoServer").PerformClick()
                Assert.Equal(7L, session.Scalar("SELECT GridID FROM tblUserGridLayout WHERE EditionID = 1"))
                Assert.Equal(1, session.Scalar("SELECT COUNT(*) FROM tblUserGridLayout"))
                M(frm, "cmdRemoveGridLayout").PerformClick()
                Assert.False(IO.Directory.Exists(grids))
                M(frm, "cmdLoadGridLayoutFromServer").PerformClick()
                Dim loaded = IO.Directory.GetFiles(grids).Single()
                Assert.StartsWith("7admin1", IO.Path.GetFileName(loaded))
                Assert.Equal("<layout grid='7'/>", IO.File.ReadAllText(loaded))
                ' Saved again as the load named it (grid, user, edition): the server keeps the layout.
                M(frm, "cmdSaveGridLayoutIntoServer").PerformClick()
                Assert.Equal(7L, session.Scalar("SELECT GridID FROM tblUserGridLayout WHERE EditionID = 1"))

                ' Screen layouts the same way: saved from the ScreenLayout folder, loaded into the
                ' program's SavedLayout folder under the screen's name.
                Dim screens = IO.Path.Combine(IO.Path.GetDirectoryName(grids), "ScreenLayout")
                IO.Directory.CreateDirectory(screens)
                IO.File.WriteAllText(IO.Path.Combine(screens, "StockIn|1_dvDesktop.xml"), "<layout screen='in'/>")
                M(frm, "cmdSaveLayoutIntoServer").PerformClick()
                Dim saved = IO.Path.Combine(Application.StartupPath, "SavedLayout")
                If IO.Directory.Exists(saved) Then IO.Directory.Delete(saved, True)
                M(frm, "cmdLoadScreenLayoutFromServer").PerformClick()
                Dim screen = IO.Directory.GetFiles(saved).Single()
                Assert.StartsWith("StockInadmin1", IO.Path.GetFileName(screen))
                Assert.Equal("<layout screen='in'/>", IO.File.ReadAllText(screen))
                IO.Directory.Delete(saved, True)
            End Using
        End Using
    End Sub

    ' The system settings' IN add-info button opens the field setup with the company's IN
    ' fields (vewCustomField) as the chosen ones. Its grid set-up stops at the Code and Name columns the view lacks
    ' (XtraFrmStorageAddInfoSetupScreen.SelectedFieldGrid.vb:71); moving and saving fields go by hidden names
    ' (MagicStringEnum), so Accept without changes closes the setup and writes nothing.
    <Fact>
    Public Sub InAddInfoSetupOpensFromTheSystemSettingsWithTheCompanysFields()
        Using session = ProgramSession.Start()
            Globals.gUserProgramData = session.Server.DataFolder
            session.Execute("INSERT INTO IN_CUSTOMFIELD (CompanyID, FIELDDB, FieldName, Parameter) VALUES (@p0, 1, 'Colour', 1)", Globals.g_CompanyID)
            Dim faults As New List(Of Exception)
            Using answers As New DialogAnswer(DialogResult.OK), tabs = MainWindowWithTabs(faults)
                Dim main = Globals.g_MainForm
                main.CallSettingsScreen("String_FrmMain_tvRC_ndSYS_nd17_Text")
                Dim frm As XtraFrmSystemSetting = M(main, "frmSysSetting")
                faults.Clear()
                Dim offered As String() = Nothing
                Dim setupClosed As Boolean
                Using watch As New Timer With {.Interval = 20}
                    AddHandler watch.Tick,
                        Sub()
                            Dim setup = Application.OpenForms.OfType(Of XtraFrmStorageAddInfoSetupScreen)().FirstOrDefault(Function(f) f.Visible)
                            If setup Is Nothing OrElse offered IsNot Nothing Then Return
                            offered = setup.dsSelectedField.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("FieldName"))).ToArray()
                            setup.BeginInvoke(Sub()
                                                  M(setup, "cmdAccept").PerformClick()
                                                  setupClosed = Not setup.Visible
                                              End Sub)
                        End Sub
                    watch.Start()
                    M(frm, "cmdINAddInfo").PerformClick()
                End Using
                Assert.Equal({"Colour"}, offered)
                Assert.True(setupClosed)
                Assert.Contains("LoadSQLInDatagrid", Assert.Single(faults).StackTrace)
            End Using
        End Using
    End Sub

    ' The data task wizard, its task picked on the first step as a user clicks it, backs
    ' the database up now into a folder (a backup file lands there), shows the archive size step,
    ' saves the automatic backup plan as the row the scheduler service (005) reads, and restores
    ' the backup (the SQL Server service's stop and start are the host's and do nothing).
    <Fact>
    Public Sub BackupNowWritesAFileAndThePlanIsSavedForTheScheduler()
        Using session = ProgramSession.Start(localInstance:=True)
            Dim folder = IO.Path.Combine(session.Server.DataFolder, "backups")
            IO.Directory.CreateDirectory(folder)
            ' The server the program last used is the one it connected to, this machine's
            ' instance, as the setup saves it (put back afterwards).
            Dim lastServer = ProgramSettings()("latest_db_server")
            ProgramSettings()("latest_db_server") = session.Db.SQLServerName
            Using answers As New DialogAnswer(DialogResult.Yes), putBack As New DisposeAction(Sub() ProgramSettings()("latest_db_server") = lastServer)
                Dim frm As New XtraFrmDataTask
                frm.Show()
                Dim nextButton = M(frm, "cmdNext")
                M(M(frm, "taskStep1"), "RGtaskSelect").SelectedIndex = 0
                nextButton.PerformClick()
                M(M(frm, "backupNowCtrl"), "txtDestDirectory").Text = folder
                answers.Shown.Clear()
                nextButton.PerformClick()
                Assert.Equal({Resource("Msg_Title_INFO") & "|OK"}, answers.Shown)
                M(frm, "cmdBack").PerformClick()
                ' The archive size step (the SQL Server service's state is the host's: no size).
                M(M(frm, "taskStep1"), "RGtaskSelect").SelectedIndex = 3
                nextButton.PerformClick()
                Assert.IsType(Of XtraUserCtrlDataArchiveSet)(CType(M(frm, "pnlControl"), Control).Controls(0))
                M(frm, "cmdCancel").PerformClick()
                M(M(frm, "taskStep1"), "RGtaskSelect").SelectedIndex = 1
                nextButton.PerformClick()
                Dim plan = M(frm, "backupSet")
                M(plan, "txtBackupDirectory").Text = folder
                M(plan, "RDBackupPlan").EditValue = "1"
                M(plan, "tmBackup").EditValue = New Date(2026, 1, 1, 23, 30, 0)
                nextButton.PerformClick()
                Assert.NotEmpty(IO.Directory.GetFiles(folder))
                Assert.Equal("1", session.Scalar("SELECT AutomaticPlan FROM tb_LogMethod WHERE AutomaticType = 1"))
                Assert.Equal(folder, session.Scalar("SELECT DestDirectory FROM tb_LogMethod WHERE AutomaticType = 1"))
                Assert.Equal(New TimeSpan(23, 30, 0), CDate(session.Scalar("SELECT StartTime FROM tb_LogMethod WHERE AutomaticType = 1")).TimeOfDay)
                ' After a restart (nothing kept in memory) the plan step shows the stored plan and time.
                For Each kept In {"m_DataDirectory", "m_AutoBackupPlan", "m_StartTime"}
                    GetType(glb).GetField(kept, BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, Nothing)
                Next
                GetType(glb).GetField("m_StartTimeRead", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, False)
                Using again As New XtraFrmDataTask
                    again.Show()
                    M(M(again, "taskStep1"), "RGtaskSelect").SelectedIndex = 1
                    M(again, "cmdNext").PerformClick()
                    Dim shown = M(again, "backupSet")
                    Assert.Equal({"1", folder}, {CStr(M(shown, "RDBackupPlan").EditValue), M(shown, "txtBackupDirectory").Text})
                    Assert.Equal(New TimeSpan(23, 30, 0), CDate(M(shown, "tmBackup").EditValue).TimeOfDay)
                End Using

                ' Restore: the folder's backup, listed by file name, brings the database back to
                ' the time of the backup (before the plan was saved).
                M(frm, "cmdBack").PerformClick()
                M(M(frm, "taskStep1"), "RGtaskSelect").SelectedIndex = 2
                nextButton.PerformClick()
                ' The folder chosen with the box's browse button, and its backups listed.
                Dim restore As XtraUserCtrlRestoreDatabase = M(frm, "restoreCtrl")
                M(restore, "txtBackupDirectory").Text = folder
                restore.ReadBackupFileList()
                Dim list As ListView = M(restore, "lvFileBackup")
                Assert.Equal(IO.Path.GetFileName(IO.Directory.GetFiles(folder).Single()), list.Items(0).Text)
                list.FocusedItem = list.Items(0)
                nextButton.PerformClick()
                frm.Close()
            End Using
            Assert.Equal(0, session.Scalar("SELECT COUNT(*) FROM tb_LogMethod"))
        End Using
    End Sub

    ' The navigation's Backup and Restore link opens the wizard as a dialog; closed and opened
    ' again it starts at its first step once more, and its plan step shows the stored plan.
    <Fact>
    Public Sub BackupAndRestoreLinkOpensTheWizardAgain()
        Using session = ProgramSession.Start()
            session.Execute("INSERT tb_LogMethod (DestDirectory, AutomaticPlan, StatusID, StartTime, AutomaticType) VALUES ('/backups', '2', 1, '23:30', 1)")
            Globals.g_MainForm = New XtraFrmMain
            Dim nav = CType(M(Globals.g_MainForm, "nvDataArchive"), DevExpress.XtraNavBar.NavBarItem)
            Dim link = If(nav.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(nav))
            Dim shown As New List(Of String)
            Using noMain As New DisposeAction(Sub() Globals.g_MainForm = Nothing), watch As New Timer With {.Interval = 20}
                AddHandler watch.Tick,
                    Sub()
                        Dim wizard = Application.OpenForms.OfType(Of XtraFrmDataTask)().FirstOrDefault(Function(f) f.Visible AndAlso Not f.Disposing)
                        If wizard Is Nothing OrElse shown.Count Mod 2 = 1 Then Return
                        shown.Add(CType(M(wizard, "pnlControl"), Control).Controls(0).GetType().Name)
                        wizard.BeginInvoke(Sub()
                                               M(M(wizard, "taskStep1"), "RGtaskSelect").SelectedIndex = 1
                                               M(wizard, "cmdNext").PerformClick()
                                               shown.Add(CStr(M(M(wizard, "backupSet"), "RDBackupPlan").EditValue) & " " & M(M(wizard, "backupSet"), "txtBackupDirectory").Text)
                                               M(wizard, "cmdCancel").PerformClick()
                                           End Sub)
                    End Sub
                watch.Start()
                link.PerformClick()
                link.PerformClick()
            End Using
            ' (The stored plan is read once per run: an earlier test's saved plan may show instead.)
            Assert.Equal({"XtraUserCtrlDataTaskStep1", shown(1), "XtraUserCtrlDataTaskStep1", shown(1)}, shown)
        End Using
    End Sub

    ' Saving the backup plan rewrites the automatic row of its status only; a manual
    ' row of the same status keeps its folder and its type.
    <Fact>
    Public Sub SavingTheBackupPlanKeepsTheManualRowOfItsStatus()
        Using session = ProgramSession.Start()
            session.Execute("INSERT tb_LogMethod (DestDirectory, AutomaticPlan, StatusID, StartTime, AutomaticType) VALUES ('/manual', '0', 1, '08:00', 0), ('/backups', '2', 1, '23:30', 1)")
            Dim folder = session.Server.DataFolder
            Using answers As New DialogAnswer(DialogResult.OK), frm As New XtraFrmDataTask
                frm.Show()
                M(M(frm, "taskStep1"), "RGtaskSelect").SelectedIndex = 1
                M(frm, "cmdNext").PerformClick()
                Dim plan = M(frm, "backupSet")
                M(plan, "txtBackupDirectory").Text = folder
                M(plan, "RDBackupPlan").EditValue = "1"
                M(plan, "tmBackup").EditValue = New Date(2026, 1, 1, 23, 30, 0)
                M(frm, "cmdNext").PerformClick()
            End Using
            Assert.Equal(folder, session.Scalar("SELECT DestDirectory FROM tb_LogMethod WHERE AutomaticType = 1"))
            Assert.Equal("/manual", session.Scalar("SELECT DestDirectory FROM tb_LogMethod WHERE AutomaticType = 0"))
        End Using
    End Sub

    ' The sample database window (navigation Install Sample Database) lists the samples of the
    ' list at the download address (a file:// folder on this machine standing for the web site),
    ' downloads the one ticked, backs the current database up and restores the sample over it (the
    ' window refuses to close meanwhile). The sample is a backup the product made; the company added
    ' after it is gone once it is installed.
    <Fact>
    Public Sub SampleDatabaseIsDownloadedAndRestoredOverTheCurrentOne()
        Using session = ProgramSession.Start()
            Dim web = IO.Path.Combine(session.Server.DataFolder, "web")
            Assert.Equal(clsDatabaseMainTask.DBTaskStatus.Success, New clsDatabaseMainTask(session.Db).BackupDatabase(web, "Sample_DB"))
            Dim sample = New Uri(IO.Path.Combine(web, "Sample_DB.bak")).AbsoluteUri
            IO.File.WriteAllText(IO.Path.Combine(web, "samples.xml"),
                "<Databases><eStockCard3><File><Name>Sample_DB.bak</Name><Updated>2026-01-01</Updated><Size>1</Size><Extracted>0</Extracted>" &
                "<Path>web</Path><Url>" & sample & "</Url></File></eStockCard3></Databases>")
            session.Execute("INSERT INTO tblCompany (StrCompanyCode, StrCompanyName) VALUES ('AS', 'After sample')")
            ' The download address and list name are settings; the files land under the user's data folder.
            Dim settings = ProgramSettings()
            Dim saved = {"c_downloadPath", "sampleFile", "datafiledir"}.ToDictionary(Function(n) n, Function(n) settings(n))
            Dim dataHome = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(session.Server.DataFolder, "home"))
            settings("c_downloadPath") = New Uri(web & "/").AbsoluteUri
            settings("sampleFile") = "samples.xml"
            settings("datafiledir") = "\SQLScripts"
            Using answers As New DialogAnswer(DialogResult.OK),
                  putBack As New DisposeAction(Sub()
                                                   For Each kv In saved : settings(kv.Key) = kv.Value : Next
                                                   Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome)
                                               End Sub)
                Dim frm As New XtraFrmSampleDatabaseContainer
                frm.Show()
                Application.DoEvents()
                Dim ctrl = M(frm, "ctrlInstallSample")
                M(ctrl, "cmdGetSample").PerformClick()
                Dim grid = CType(M(ctrl, "gvSample"), GridView)
                Assert.Equal("Sample_DB.bak", grid.GetRowCellValue(0, "DBFileName"))
                grid.SetRowCellValue(0, "IsSelect", True)
                M(ctrl, "cmdInstalSample").PerformClick()
                Dim until = Date.Now.AddSeconds(30)
                Dim closeRefused As Boolean
                Do Until CStr(ctrl.ProcessState) = "You done so far..." OrElse Date.Now > until
                    Application.DoEvents()
                    ' Closed while it restores, the window says so and stays open.
                    If Not closeRefused AndAlso CStr(ctrl.ProcessState) = "Restore Sample Data" Then
                        frm.Close()
                        closeRefused = Not frm.IsDisposed
                        Assert.True(closeRefused)
                    End If
                    Threading.Thread.Sleep(10)
                Loop
                Assert.True(closeRefused)
                Assert.Equal({Resource("Msg_Title_Alert") & "|OK", Resource("Msg_Title_INFO") & "|OK"}, answers.Shown.Distinct())
                frm.Close()
            End Using
            ' The database it replaced was backed up first, into the sample folder.
            Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(session.Server.DataFolder, "home"), "Backup only*.bak", IO.SearchOption.AllDirectories))
            Assert.Equal(1, session.Scalar("SELECT COUNT(*) FROM tblCompany"))
        End Using
    End Sub

    ' The import wizard (navigation Import) reads a comma separated file, offers the tables it
    ' imports into, maps the file's columns to the product table's and Finish writes the rows.
    ' Without a path it stays on the settings step; Finish with nothing mapped writes nothing.
    ' An Excel file's sheets are read through OleDb (host): the wizard falls back to the
    ' database's tables (its two lists were created by nothing, XtraFrmImport.FileReading.vb:10-11), whose
    ' Next reads the import kinds GetTable lists (DataNames, XtraFrmImport.WizardButtons.vb:130).
    <Fact>
    Public Sub ImportWritesTheMappedColumnsOfTheFileIntoTheProducts()
        Using session = ProgramSession.Start()
            Dim file = IO.Path.Combine(session.Server.DataFolder, "items.csv")
            IO.File.WriteAllLines(file, {"Code,Description,Ignored", "A-1,Anchor bolt,x", "B-2,""Bolt, steel"",y"})
            Globals.g_MainForm = New XtraFrmMain
            Using answers As New DialogAnswer(DialogResult.OK), noMain As New DisposeAction(Sub() Globals.g_MainForm = Nothing)
                Dim nav = CType(M(Globals.g_MainForm, "NvImport"), DevExpress.XtraNavBar.NavBarItem)
                Dim link = If(nav.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(nav))
                link.PerformClick()
                Dim frm As XtraFrmImport = M(Globals.g_MainForm, "frmImport")
                Dim fileTypes = CType(M(frm, "lstboxFileType"), DevExpress.XtraEditors.ListBoxControl)
                Dim tables = CType(M(frm, "lstboxTable"), DevExpress.XtraEditors.ListBoxControl)
                ' An Excel file whose sheets can't be read (OleDb, the host's) falls back to the
                ' database's table list.
                fileTypes.SelectedIndex = fileTypes.Items.IndexOf("Excel File (*.xls)")
                M(frm, "cmdNext").PerformClick()
                M(frm, "txtImportPath").Text = IO.Path.ChangeExtension(file, "xls")
                M(frm, "cmdNext").PerformClick()
                Assert.Empty(answers.Shown)
                Assert.True(M(frm, "pnlTable").Visible)
                Assert.Contains("item_master", tables.Items.Cast(Of Object)().Select(Function(t) CStr(t)))
                M(frm, "cmdBack").PerformClick()
                M(frm, "cmdBack").PerformClick()
                fileTypes.SelectedIndex = fileTypes.Items.IndexOf("Comma Separated Value (Windows)")
                M(frm, "cmdNext").PerformClick()
                M(frm, "txtImportPath").Text = ""
                answers.Shown.Clear()
                M(frm, "cmdNext").PerformClick()
                Assert.Equal({Resource("Msg_Title_Alert") & "|OK"}, answers.Shown)
                M(frm, "txtImportPath").Text = file
                M(frm, "cmdNext").PerformClick()
                tables.SelectedIndex = tables.Items.IndexOf("Product")
                M(frm, "cmdNext").PerformClick()
                Dim columns As ListView = M(frm, "lvColumn")
                Assert.Equal({"Code", "Description", "Ignored"}, columns.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                answers.Shown.Clear()
                M(frm, "cmdFinish").PerformClick()
                Assert.Equal({Resource("Msg_Title_WAR") & "|OK"}, answers.Shown)
                Dim target = CType(M(frm, "cbxColumn"), DevExpress.XtraEditors.ComboBoxEdit)
                For Each map In {({0, "item_code"}), ({1, "item_desc"})}
                    columns.Items(CInt(map(0))).Focused = True
                    target.SelectedIndex = target.Properties.Items.IndexOf(map(1))
                    M(frm, "cmdMap").PerformClick()
                Next
                M(frm, "cmdFinish").PerformClick()
                Assert.True(frm.IsDisposed)
            End Using
            Dim rows = Sql(session.Server, "SELECT item_code, item_desc FROM item_master ORDER BY item_code").Rows.Cast(Of DataRow)()
            Assert.Equal({"A-1|Anchor bolt", "B-2|Bolt,steel"}, rows.Select(Function(r) r(0) & "|" & r(1)).ToArray())
        End Using
    End Sub

    ' The export wizard writes the checked columns of a table its catalogue (tblGLTable,
    ' tblGLColumn) offers to a file, header (database column names) first; clicked through with the first file type and
    ' table as shown (plain text, comma between fields); the catalogue and its table are seeded.
    <Fact>
    Public Sub ExportWritesTheCheckedColumnsToCsv()
        Using session = ProgramSession.Start()
            session.Execute("CREATE TABLE cat (cat_code nvarchar(20), cat_desc nvarchar(50), sort_order int)")
            session.Execute("INSERT INTO cat VALUES ('B', 'Bolts, steel', 2); INSERT INTO cat VALUES ('A', 'Anchors', 1)")
            session.Execute("INSERT INTO tblGLTable (tbl_code, desc_en, cat_code, sort_order, is_active) VALUES ('cat', 'Categories', 'M', 1, '1')")
            session.Execute("INSERT INTO tblGLColumn (col_tablecode, col_dbname, desc_en, col_recnum, col_expose, is_active) VALUES ('cat', 'cat_code', 'Code', 1, 1, '1'), ('cat', 'cat_desc', 'Description', 2, 1, '1')")
            ' A folder whose name has a dot: only the file name's extension is set by the type.
            Dim file = IO.Path.Combine(session.Server.DataFolder, "exports.2026", "categories.txt")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
            Using answers As New DialogAnswer(DialogResult.OK)
                Dim frm As New XtraFrmExport
                frm.Show()
                M(frm, "cmdNext").PerformClick()
                M(frm, "cmdNext").PerformClick()
                M(frm, "chkAll").Checked = True
                M(frm, "cmdNext").PerformClick()
                M(frm, "txtExportPath").Text = file
                M(frm, "cmdFinish").PerformClick()
                Assert.True(frm.IsDisposed)
            End Using
            Assert.Equal({"cat_code,cat_desc", "A,Anchors", "B,""Bolts, steel"""}, IO.File.ReadAllLines(file))
        End Using
    End Sub

    ' The export's Excel file type (Export.vb): a value with a double quote (an inch mark) stays one
    ' quoted field, its quote doubled.
    <Fact>
    Public Sub ExportToExcelKeepsAQuoteInsideItsField()
        Using session = ProgramSession.Start()
            session.Execute("CREATE TABLE cat (cat_code nvarchar(20), cat_desc nvarchar(50), sort_order int)")
            session.Execute("INSERT INTO cat VALUES ('B', 'Bolt 10"" long', 1)")
            session.Execute("INSERT INTO tblGLTable (tbl_code, desc_en, cat_code, sort_order, is_active) VALUES ('cat', 'Categories', 'M', 1, '1')")
            session.Execute("INSERT INTO tblGLColumn (col_tablecode, col_dbname, desc_en, col_recnum, col_expose, is_active) VALUES ('cat', 'cat_code', 'Code', 1, 1, '1'), ('cat', 'cat_desc', 'Description', 2, 1, '1')")
            Dim file = IO.Path.Combine(session.Server.DataFolder, "categories.xls")
            Using answers As New DialogAnswer(DialogResult.OK)
                Dim frm As New XtraFrmExport
                frm.Show()
                M(frm, "lstboxFileType").SelectedIndex = 2
                M(frm, "cmdNext").PerformClick()
                M(frm, "cmdNext").PerformClick()
                M(frm, "chkAll").Checked = True
                M(frm, "cmdNext").PerformClick()
                M(frm, "txtExportPath").Text = file
                M(frm, "cmdFinish").PerformClick()
                Assert.True(frm.IsDisposed)
            End Using
            Assert.Equal({"cat_code,cat_desc", """B"",""Bolt 10"""" long"""}, IO.File.ReadAllLines(file).Take(2))
        End Using
    End Sub

    ' The handheld centre's connection test reaches the mobile web service at the URL typed
    ' (the stand-in, on this machine) and says so; with the service gone it says the test failed.
    <Fact>
    Public Sub PdaCentreTestsTheWebServiceUrl()
        Using session = ProgramSession.Start()
            Dim psi As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port 0 --connection ""{1}""",
                IO.Path.Combine(SqlServerStandIn.RepoRoot, "stubs", "MobileWebService", "bin", "MobileWebService.dll"), session.Server.ConnectionString())) With {
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Dim service = Process.Start(psi)
            Dim port = service.StandardOutput.ReadLine().Split(" "c)(1)
            Using answers As New DialogAnswer(DialogResult.OK), stopService As New DisposeAction(Sub() If Not service.HasExited Then service.Kill())
                Dim frm As New XtraFrmPDACenter With {.TopLevel = False}
                frm.Show()
                M(frm, "cmbIP").Text = "127.0.0.1"
                M(frm, "txtURL").Text = "http://127.0.0.1:" & port & "/eStockCardMobile/eStockCardMobileWebSrv.asmx"
                answers.Shown.Clear()
                M(frm, "btnTestCon").PerformClick()
                stopService.Dispose()
                service.WaitForExit()
                M(frm, "btnTestCon").PerformClick()
                Assert.Equal({Run(frm, "GetResource", "CAP_MOBILE_WEB_SERVER_CONNECTION_TEST_TITLE") & "|OK", Run(frm, "GetResource", "CAP_MOBILE_WEB_SERVER_CONNECTION_FAILED") & "|OK"}, answers.Shown)
                frm.Close()
            End Using
        End Using
    End Sub

    ' The steps of Sync (SaveAndSyncToPDA) that build the handheld's database and send it, with
    ' the handheld connected (the device folder stand-in): the file is made, its five settings tables
    ' created, and the built file lands in the device's Program Files. (Sync's reading of the marked
    ' settings stops first: Database.GetMarkedSetting reads tables IN and OUT, the stock ledgers.)
    <Fact>
    Public Sub PdaCentreBuildsTheHandheldDatabaseAndPutsItOnTheDevice()
        Using session = ProgramSession.Start()
            Dim device = IO.Path.Combine(session.Server.DataFolder, "device")
            IO.Directory.CreateDirectory(IO.Path.Combine(device, "Program Files"))
            Environment.SetEnvironmentVariable("ESTOCKCARD_DEVICE_FOLDER", device)
            Using answers As New DialogAnswer(DialogResult.OK), unset As New DisposeAction(Sub() Environment.SetEnvironmentVariable("ESTOCKCARD_DEVICE_FOLDER", Nothing))
                Dim frm As New XtraFrmPDACenter
                frm.Show()
                Run(frm, "ChkDevStatus")
                answers.Shown.Clear()
                frm.CreateSDFFile()
                frm.CreateSettingTable()
                frm.SendSDFFileToPDA()
                Assert.Empty(answers.Shown)
                frm.Close()
            End Using
            Dim built = IO.Path.Combine(clsCommon.GlobalDownPath, "mDatabase.sdf")
            Assert.Equal(IO.File.ReadAllBytes(built), IO.File.ReadAllBytes(IO.Path.Combine(device, "Program Files", "mDatabase.sdf")))
        End Using
    End Sub

    ' The handheld centre opens with its settings grids read without a fault, and Sync's first
    ' step reads back only the stock-info fields marked for the handheld. (The IN and OUT operations'
    ' settings tables go by the warehouse's ledger names: those reads fail.)
    <Fact>
    Public Sub PdaCentreReadsTheFieldsMarkedForTheHandheld()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO StkInfo (label_name, in_pda, field_name, field_group, company_id) VALUES ('Balance', 1, 'balance_qty', 'Standard', 1), ('Cost', 0, 'cost', 'Standard', 1)")
            Using answers As New DialogAnswer(DialogResult.OK)
                Dim frm As New XtraFrmPDACenter With {.TopLevel = False}
                frm.Show()
                Assert.Empty(answers.Shown)
                frm.QueryMarkedSettings()
                Dim marked = CType(M(frm, "dsStkQty"), DataSet).Tables("StkInfo")
                Assert.Equal({"Balance"}, marked.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("label_name"))).ToArray())
                ' In the stock-info grid a default field's tick stays locked; the others open for editing.
                session.Execute("INSERT INTO sett_info (label_name, in_pda, field_name, field_group, type) VALUES ('Balance', 1, 'balance_qty', 'Standard', 'Text'), ('Code', 1, 'item_code', 'Default', 'Text')")
                M(frm, "btnRefresh").PerformClick()
                Dim info = CType(M(frm, "gvStkInfoSetting"), GridView)
                Assert.Equal({"Balance|False", "Code|True"}, Enumerable.Range(0, info.RowCount).Select(Function(i)
                    info.FocusedRowHandle = i
                    Dim editing As New System.ComponentModel.CancelEventArgs
                    Run(frm, "gvStkInfoSettings_ShowingEditor", info, editing)
                    Return info.GetRowCellValue(i, "label_name") & "|" & editing.Cancel
                End Function).ToArray())
                frm.Close()
            End Using
        End Using
    End Sub

    ' Refresh lists each operation's active fields in the settings grids, the user ticks
    ' the one wanted and Save writes each operation's fields with their ticks, which the handheld database's
    ' build reads back (only the ticked), and the server address typed, which the centre shows when
    ' opened again. Save is called as its button does: the button waits for SQL Server Compact on
    ' this PC (the host's). The build stops at GenerateInsert: the IN operation's settings are read
    ' from table IN, the warehouse's ledger name (no table comes back).
    <Fact>
    Public Sub PdaCentreSavesTheFieldsTickedForEachOperation()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO sett_info (label_name, in_pda, field_name, field_group, type) VALUES ('Balance', 1, 'balance_qty', 'Standard', 'Text')")
            session.Execute("INSERT INTO sett_stock_transfer (control_name, control_type, map_fld, active) VALUES ('From', 'Default', 'from_loc', 1), ('Note', 'Standard', 'remark', 1), ('Old', 'Standard', 'old', 0)")
            ' The address file lands in the root folder (the folder field is never set).
            Dim config = IO.Path.GetFullPath("/WebService.Config.")
            Dim before = If(IO.File.Exists(config), IO.File.ReadAllBytes(config), Nothing)
            Using answers As New DialogAnswer(DialogResult.OK), tabs = MainWindowWithTabs(New List(Of Exception)),
                  putBack As New DisposeAction(Sub() If before Is Nothing Then IO.File.Delete(config) Else IO.File.WriteAllBytes(config, before))
                ' The utilities tree's PDA Center node (under Data) opens the centre in its tab.
                Globals.g_MainForm.RebuildNavigation() ' the trees as the window's Load builds them
                Dim pdaNode = CType(M(Globals.g_MainForm, "tvUtil"), TreeView).Nodes(2).Nodes(3)
                Run(Globals.g_MainForm, "tvUtil_ClickNode", pdaNode)
                Dim frm As XtraFrmPDACenter = M(Globals.g_MainForm, "frmPDACenter")
                M(frm, "cmbIP").Text = "127.0.0.1"
                M(frm, "txtURL").Text = "http://127.0.0.1/eStockCardMobile/eStockCardMobileWebSrv.asmx"
                M(frm, "btnRefresh").PerformClick()
                Dim transfer = CType(M(frm, "gvStkTransSetting"), GridView)
                Assert.Equal({"From", "Note"}, Enumerable.Range(0, transfer.RowCount).Select(Function(i) CStr(transfer.GetRowCellValue(i, "label_name"))).ToArray())
                ' Check all, then none, then the first field ticked by hand.
                M(frm, "chkStkTransSetAll").Checked = True
                M(frm, "chkStkTransSetAll").Checked = False
                transfer.SetRowCellValue(0, "in_pda", True)
                Assert.Throws(Of IndexOutOfRangeException)(Sub() Run(frm, "btnSave_Click", Nothing, EventArgs.Empty))
                Dim marked = CType(M(frm, "dsStkTrans"), DataSet).Tables("StkTrans")
                Assert.Equal({"From"}, marked.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("label_name"))).Distinct().ToArray())
                Assert.Equal({"Balance"}, CType(M(frm, "dsStkQty"), DataSet).Tables("StkInfo").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("label_name"))).Distinct().ToArray())
                ' Its Close closes the centre; the node opens a new one, which shows the address.
                M(frm, "btnClose").PerformClick()
                Assert.True(frm.IsDisposed)
                Run(Globals.g_MainForm, "tvUtil_ClickNode", pdaNode)
                Dim again As XtraFrmPDACenter = M(Globals.g_MainForm, "frmPDACenter")
                Assert.Equal({"127.0.0.1", "http://127.0.0.1/eStockCardMobile/eStockCardMobileWebSrv.asmx"}, {M(again, "cmbIP").Text, M(again, "txtURL").Text})
                again.Close()
            End Using
            Dim saved = Sql(session.Server, "SELECT DISTINCT label_name, in_pda, field_name, field_group FROM StkTrans ORDER BY label_name").Rows.Cast(Of DataRow)()
            Assert.Equal({"From|True|from_loc|Default", "Note|False|remark|Standard"}, saved.Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        End Using
    End Sub

    ' Save writes each ticked field once: UpdateSettings used to copy the table into itself
    ' after the inserts, so every setting stood twice.
    <Fact>
    Public Sub PdaCentreSettingsSaveStoresEachFieldOnce()
        Using session = ProgramSession.Start()
            Dim settings As New clsSettings(Globals.g_DbConnection, "StkTrans")
            settings.AddUpdateRow(New clsSettings.Settings With {.label_name = "From", .in_pda = True, .field_name = "from_loc", .field_group = "Default", .company_id = 1})
            Assert.Equal("Success", settings.UpdateSettings())
            Assert.Equal({"From|True|from_loc|Default"}, Sql(session.Server, "SELECT label_name, in_pda, field_name, field_group FROM StkTrans").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        End Using
    End Sub

    ' Restore Default reads the IN operation's fields again and ticks them by their group: the
    ' default and mandatory ones start unticked, the others ticked.
    <Fact>
    Public Sub PdaCentreRestoresTheDefaultTicksOfTheInFields()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO sett_so_integ (control_name, control_type, map_fld, active) VALUES ('Qty', 'Mandatory', 'qty', 1), ('Remark', 'Standard', 'remark', 1)")
            Using answers As New DialogAnswer(DialogResult.OK)
                Dim frm As New XtraFrmPDACenter With {.TopLevel = False}
                frm.Show()
                M(frm, "btnRestoreDefault").PerformClick()
                Dim grid = CType(M(frm, "gvINSetting"), GridView)
                Assert.Equal({"Qty|False", "Remark|True"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) grid.GetRowCellValue(i, "label_name") & "|" & grid.GetRowCellValue(i, "in_pda")).ToArray())
                frm.Close()
            End Using
        End Using
    End Sub

    ' Installing the sync component on Windows 7 or later runs the installer of the program's
    ' EXEs folder for the machine's processor (a stand-in that leaves a mark and ends with 0).
    <Fact>
    Public Sub PdaCentreInstallsTheSyncComponentFromItsProcessorFolder()
        Using session = ProgramSession.Start()
            Dim folder = IO.Path.Combine(session.Server.DataFolder, "program")
            Dim installer = IO.Path.Combine(folder, "EXEs", If(Environment.Is64BitOperatingSystem, "64bit", "32bit"), "Install")
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(installer))
            IO.File.WriteAllText(installer, "#!/bin/sh" & vbLf & "touch ran" & vbLf)
            Process.Start("chmod", "+x """ & installer & """").WaitForExit()
            Dim before = Environment.CurrentDirectory
            Using answers As New DialogAnswer(DialogResult.OK), back As New DisposeAction(Sub() Environment.CurrentDirectory = before)
                Dim frm As New XtraFrmPDACenter With {.TopLevel = False}
                frm.Show()
                answers.Shown.Clear()
                Environment.CurrentDirectory = folder
                Run(frm, "InstallSoftware", "ms")
                Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(installer), "ran")))
                Assert.Single(answers.Shown)
                frm.Close()
            End Using
        End Using
    End Sub

    ' The about box (main window's About link) shows its localized texts and closes on Close.
    <Fact>
    Public Sub AboutBoxShowsItsTextsAndCloses()
        Dim frm As New XtraFrmAbout
        frm.Show()
        For Each name In {"LabelControl1", "LabelControl2", "LabelControl3", "LabelControl4", "LabelControl5", "LabelControl6", "LabelControl8", "LabelControl11"}
            Assert.NotEmpty(CStr(M(frm, name).Text))
        Next
        M(frm, "cmdClose").PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

End Class
