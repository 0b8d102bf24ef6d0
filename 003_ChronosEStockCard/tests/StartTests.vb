Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' 003's start: server setup, registration, licence, login, main window, reconnect, exit.
Public Class StartTests

    ''' <summary>Runs the action while answering the modal windows it opens: answer gets each one first;
    ''' one it leaves open is closed (a message box's OK).</summary>
    Private Shared Sub Answering(action As Action, answer As Func(Of Form, Boolean))
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each w In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not w.Modal OrElse seen.Contains(w) Then Continue For
                                   seen.Add(w)
                                   If Not answer(w) Then w.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>A control of a form by its name, as the user finds it on the screen.</summary>
    Private Shared Function Field(frm As Control, name As String) As Control
        Return frm.Controls.Find(name, True).Single()
    End Function

    ' The edition the main window reads (My.Settings.package_module, Friend; the user's settings file may
    ' hold another run's), set; answers the one it replaces.
    Private Shared Function Edition(value As String) As String
        Dim settings = AdminTests.ProgramSettings()
        Edition = CStr(settings("package_module"))
        settings("package_module") = value
    End Function

    Private Shared Function AllOf(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllOf(x)))
    End Function

    Private Shared Sub Press(frm As Control, name As String)
        DirectCast(Field(frm, name), Button).PerformClick()
    End Sub

    ''' <summary>Runs the action inside the trial the first start grants (licence files of their own, read
    ''' as modStartup.vb:117-118 reads them), then puts the session's licence state back.</summary>
    Private Shared Sub InTrial(app As String, action As Action(Of Licensing.clsLicenseManager))
        Dim free = Globals.gFCversion, mgr = Globals.g_LicenseManager, expired = Globals.g_IsEvalutionPeriodExpired
        Dim trial = LicensingTests.NewManager(app)
        trial.CreateTrialLicenseFile("EVAL", Today, Today.AddDays(30), False)
        Licensing.Activation.SetLicenseManager(trial)
        Licensing.Activation.RunLicenseReader()
        Globals.g_LicenseManager = trial
        Globals.gFCversion = Licensing.Activation.g_IsFreeVersion
        Try
            action(trial)
        Finally
            Licensing.Activation.SetLicenseManager(mgr)
            Globals.g_LicenseManager = mgr
            Globals.gFCversion = free
            Globals.g_IsEvalutionPeriodExpired = expired
        End Try
    End Sub

    ' The first-time server setup lists this machine's instance through its browse dialog and connects
    ' with what the user typed (SQL sign-in); that connection becomes the program's and is saved; a wrong
    ' password is refused and the setup stays.
    <Fact>
    Public Sub ServerSetupConnectsWithWhatTheUserTyped()
        Using server As New SqlServerStandIn()
            Globals.g_DbConnection = Nothing
            Dim frm = DirectCast(StartModule("NewDbSetupForm"), Form)
            frm.Show()
            Application.DoEvents()
            ' "<Browse for more>" lists this machine's instance (the stand-in's registry keys); OK puts it in the box.
            Dim servers = DirectCast(Field(frm, "cmbLocalSqlServerInstance"), ComboBox)
            servers.SelectedIndex = servers.Items.Count - 1
            Answering(Sub() GetType(XtraFrmSetupforFirst).GetMethod("cmbLocalSqlServerInstance_SelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {servers, EventArgs.Empty}),
                      Function(w)
                          DirectCast(Field(w, "lsLocalServer"), ListBox).SelectedIndex = 0
                          w.BeginInvoke(New Action(Sub() Press(w, "cmdOK")))
                          Return True
                      End Function)
            Assert.Equal(Environment.MachineName & "\ESTOCKCARD3", servers.Text)
            DirectCast(Field(frm, "cmbAuthenticationMode"), ComboBox).SelectedIndex = 1
            Field(frm, "cmbLocalSqlServerInstance").Text = server.ServerName
            Field(frm, "cmbUser").Text = server.Login
            Field(frm, "txtPassword").Text = "wrong"
            Dim said As New List(Of String)
            Answering(Sub() Press(frm, "cmdConnect"), Function(w)
                                                          said.Add(w.Text)
                                                          Return False
                                                      End Function)
            Assert.Equal({"Error"}, said)
            Assert.True(frm.Visible)
            Assert.Null(Globals.g_DbConnection)
            Field(frm, "txtPassword").Text = server.Password
            Press(frm, "cmdConnect")
            Assert.False(frm.Visible)
            Assert.Equal(server.ServerName, Globals.g_DbConnection.SQLServerName)
            Assert.Equal("SQL", Globals.g_DbConnection.DataBaseAuthentication)
            Assert.NotNull(DirectCast(StartModule("SavedDbSetting"), DBsetting).LoginDB())
            Globals.g_DbConnection = Nothing
        End Using
    End Sub

    ' The server setup from the login: the login's DB setup button opens the same setup; the server and SQL
    ' sign-in the user types become the login's connection (master, as the login connects), and
    ' the company list is read again from it.
    <Fact>
    Public Sub LoginsDbSetupSwitchesToTheServerTyped()
        Using session = ProgramSession.Start()
            Dim login As New XtraFrmLogin()
            Answering(Sub() GetType(XtraFrmLogin).GetMethod("cmdDbSetup_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(login, {login, EventArgs.Empty}),
                      Function(w)
                          If TypeOf w IsNot XtraFrmSetupforFirst Then Return False
                          DirectCast(Field(w, "cmbAuthenticationMode"), ComboBox).SelectedIndex = 1
                          Field(w, "cmbLocalSqlServerInstance").Text = session.Server.ServerName
                          Field(w, "cmbUser").Text = session.Server.Login
                          Field(w, "txtPassword").Text = session.Server.Password
                          w.BeginInvoke(New Action(Sub() Press(w, "cmdConnect")))
                          Return True
                      End Function)
            Assert.NotSame(session.Db, Globals.g_DbConnection)
            Assert.Equal(session.Server.ServerName, Globals.g_DbConnection.SQLServerName)
            Assert.Equal("master", Globals.g_DbConnection.DatabaseName)
            Assert.Equal({ProgramSession.CompanyName, "<Add New Company>"}, DirectCast(Field(login, "cmbCompany"), ComboBox).Items.Cast(Of Object).Select(Function(x) x.ToString()))
            login.Dispose()
        End Using
    End Sub

    ' The registration as the first start opens it (modStartup.vb:165-171, no registered
    ' company): Create with a required field empty says so and the form stays; filled in, Create
    ' writes the registration file (read at modStartup.vb:313) and closes. The form compares the
    ' start's plain "NEW" with hidden strings (XtraFrmMiniCompanyProfile.vb:205), so no company is saved.
    <Fact>
    Public Sub RegistrationRefusesAnEmptyFieldAndCreateWritesTheRegistrationFile()
        Using session = ProgramSession.Start()
            Dim mgr = Globals.g_LicenseManager
            Dim had = mgr.IsRegFileExist()
            If had Then IO.File.Delete(mgr.g_CompanyFileName)
            Dim frm As New XtraFrmMiniCompanyProfile()
            frm.TableMode = "NEW"
            frm.FirstTimeCreateCompany = True
            frm.AllowTransparency = False
            frm.Show()
            Dim said As New List(Of String)
            Answering(Sub() Press(frm, "btnCreate"), Function(w)
                                                         said.Add(w.Text)
                                                         Return False
                                                     End Function)
            Assert.Equal(1, said.Count)
            Assert.True(frm.Visible)
            Assert.True(frm.Canceled)
            Field(frm, "txtName").Text = "Ann Lee"
            Field(frm, "txtCompany").Text = "Acme Trading"
            Field(frm, "txtEmail").Text = "ann@acme.test"
            DirectCast(Field(frm, "cmbCountry"), ComboBox).SelectedIndex = 0
            Dim sent As New List(Of String)
            Answering(Sub()
                          Press(frm, "btnCreate")
                          Dim until = Date.Now.AddSeconds(10)
                          While sent.Count < 2 AndAlso Date.Now < until
                              Application.DoEvents()
                          End While
                      End Sub, Function(w)
                                   sent.Add(w.Text)
                                   Return False
                               End Function)
            Assert.Equal({"eStockCard", "eStockCard"}, sent) ' the background send's machine ID: the host's two WMI boxes
            Assert.False(frm.Canceled)
            Assert.Equal(DialogResult.OK, frm.DiagResult)
            Assert.False(frm.Visible)
            Assert.True(mgr.IsRegFileExist())
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM tblCompany WHERE StrCompanyName = 'Acme Trading'")))
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM [Company Profile]")))
            If Not had Then IO.File.Delete(mgr.g_CompanyFileName)
            frm.Dispose()
        End Using
    End Sub

    ' Adding a company: the login's "<Add New Company>" entry opens the company profile, which saves
    ' the company and opens the administrator dialog for it (its ID read back by code); the dialog
    ' saves the user, says so and closes, the login lists the new company and its administrator logs
    ' in. Nothing plain writes the new company's GroupPrivilege rows (only the registration's hidden
    ' WriteAdminUserToDB SQL, XtraFrmMiniCompanyProfile.vb:296-297), which the user's save turns into
    ' VerifyGroupForUser rows: the test seeds the administrator's privilege before the save.
    <Fact>
    Public Sub LoginsFirstCompanyProfileSavesTheCompany()
        Using session = ProgramSession.Start()
            Dim login As New XtraFrmLogin()
            Dim steps = Function(name As String) GetType(XtraFrmLogin).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            steps("LoadCompanyProfile").Invoke(login, Nothing) ' the login's company list (its Load's step)
            Dim combo = DirectCast(Field(login, "cmbCompany"), ComboBox)
            combo.SelectedIndex = combo.Items.Count - 1 ' the user picks "<Add New Company>"
            Dim asked As Integer = 0
            Dim said As New List(Of String)
            Answering(Sub() steps("cmbCompany_SelectionChangeCommitted").Invoke(login, {combo, EventArgs.Empty}),
                      Function(w)
                          said.Add(w.Text)
                          ' Buttons are pressed once the answer returns, so their message boxes are answered too.
                          If TypeOf w Is XtraFrmCompanyProfile Then
                              Field(w, "txtcompanyCode").Text = "ACME"
                              Field(w, "txtcompanyName").Text = "Acme Trading"
                              w.BeginInvoke(New Action(Sub() Press(w, "cmdSave")))
                              Return True
                          End If
                          Dim u = TryCast(w, ClsAddNewUser)
                          If u Is Nothing Then Return False
                          asked = u.CompanyID
                          session.Execute("INSERT INTO GroupPrivilege (CompanyID, OwnerCompanyID, GroupName, PrivilegesCode) VALUES (@p0, @p0, 'Administrator', 'ADMIN')", asked)
                          Field(u, "txtUserId").Text = "boss" : Field(u, "txtRealName").Text = "Ann Lee"
                          Field(u, "txtPassword").Text = "secret1" : Field(u, "txtRetypePassword").Text = "secret1"
                          u.BeginInvoke(New Action(Sub() Press(u, "cmdSave")))
                          Return True
                      End Function)
            Dim id As Integer = Common.getCompanyID(session.Db, "Acme Trading")
            Assert.True(id > 0)
            Assert.Equal(id, asked)
            Assert.Equal({"Msg_Title_INFO", "Add New User", "Msg_Title_INFO"}, said.Skip(1)) ' company saved; the user dialog; user saved
            Assert.Contains("Acme Trading", combo.Items.Cast(Of Object).Select(Function(x) x.ToString()))
            Assert.Equal(1, CInt(session.Scalar("SELECT COUNT(*) FROM [User] WHERE UserID = 'boss' AND CompanyID = @p0", id)))
            combo.Text = "Acme Trading"
            Field(login, "txtUserID").Text = "boss"
            Field(login, "txtPassword").Text = "secret1"
            login.LoginToSystem()
            Assert.True(login.LoginOK)
            Assert.Equal(id, Globals.g_CompanyID)
            Assert.True(Globals.g_CurrentUser.IsPrivilegesCodeAllowed("ADMIN"))
            login.Dispose()
        End Using
    End Sub

    ' The main window: after the login the main window's Load builds the navigation trees and
    ' localizes them (the operation group's six nodes, the resource centre and utilities groups).
    <Fact>
    Public Sub MainWindowOpensWithItsNavigationTreesBuilt()
        Using session = ProgramSession.Start()
            Dim before = Edition("")
            Dim main As New XtraFrmMain()
            Globals.g_MainForm = main
            main.Show()
            Application.DoEvents()
            Dim tree = Function(name As String) DirectCast(GetType(XtraFrmMain).GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(main), TreeView)
            Assert.Equal(6, tree("tvOperation").Nodes(0).Nodes.Count)
            Assert.True(tree("tvOperation").Nodes(0).IsExpanded) ' its top node has no text: the group shows its entries
            Assert.All(tree("tvOperation").Nodes(0).Nodes.Cast(Of TreeNode), Sub(n) Assert.NotEqual("", n.Text))
            Assert.Equal(8, tree("tvRC").Nodes.Count)
            Assert.Equal(5, tree("tvUtil").Nodes.Count)
            ' The utilities' last top node has no text either, so it stays open.
            Assert.True(tree("tvUtil").Nodes(4).IsExpanded)
            Assert.Equal({"Label Reprint", "Stock Edit", "Migrate Data from v2.16 to v3", "Import Inventory from Excel"}, tree("tvUtil").Nodes(4).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            Assert.True(tree("tvSales").Nodes.Count > 0 AndAlso tree("tvreport").Nodes.Count > 0)
            ' The product registration (nav bar) rebuilds the trees when it closes, as the Load built them.
            Dim shape = Function() String.Join(",", {"tvOperation", "tvRC", "tvUtil", "tvreport"}.Select(Function(t) String.Join("|", tree(t).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & n.Nodes.Count))))
            Dim loaded = shape()
            Answering(Sub() CType(GetType(XtraFrmMain).GetProperty("nvProductRegister", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(main), DevExpress.XtraNavBar.NavBarItem).Links(0).PerformClick(),
                      Function(w) w.GetType() Is GetType(XtraFrmUpgrade) AndAlso w.BeginInvoke(New Action(Sub() Press(w, "cmdCancel"))) IsNot Nothing)
            Assert.Equal(loaded, shape())
            ' Deactivate (nav bar) inside the trial the product grants (licence files of their own): its
            ' warning's Cancel keeps the window and leaves the licence files as they were.
            InTrial("Deactivate", Sub(trial)
                                      Dim licence = Function() String.Join(",", IO.Directory.GetFiles(trial.g_licenseFileFolder, "*", IO.SearchOption.AllDirectories).OrderBy(Function(f) f).Select(Function(f) f & ":" & Convert.ToBase64String(IO.File.ReadAllBytes(f))))
                                      Dim kept = licence()
                                      Dim warned As New List(Of String)
                                      Answering(Sub() CType(GetType(XtraFrmMain).GetProperty("nvDeactivate", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(main), DevExpress.XtraNavBar.NavBarItem).Links(0).PerformClick(),
                                                Function(w)
                                                    warned.Add(w.Text)
                                                    Return Pick(w, DialogResult.Cancel)
                                                End Function)
                                      Assert.Equal({"Msg_Title_INFO"}, warned.Where(Function(t) t <> "eStockCard")) ' the warning; the host's WMI boxes (machine ID) aside
                                      Assert.True(main.Visible)
                                      Assert.Equal(kept, licence())
                                  End Sub)
            ' The operation tree's first node opens the reserve in its tab; the program's culture
            ' (modStartup.Main: the language with the program's date pattern) stays, so a date is read
            ' afterwards with its day and month as the program writes them.
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture
            Dim programCulture = Globals.g_USFormatInfo
            Globals.g_USFormatInfo = New Globalization.CultureInfo("en")
            Globals.g_USFormatInfo.DateTimeFormat.ShortDatePattern = Globals.g_DateFormat
            Threading.Thread.CurrentThread.CurrentCulture = Globals.g_USFormatInfo
            main.CallOperationScreenByName(tree("tvOperation").Nodes(0).Nodes(0).Text)
            Assert.NotNull(main.frmStockReserve)
            Assert.Equal(New Date(2026, 12, 14), CDate(Format(New Date(2026, 12, 14), Globals.g_DateFormat)))
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Globals.g_USFormatInfo = programCulture
            ' The Operation group's header opens the operation menu in its tab (NavBarControl.MouseClick).
            Dim nav = Field(main, "NavBarControl")
            Dim header = nav.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).OfType(Of Button).
                First(Function(b) TypeOf b.Tag Is DevExpress.XtraNavBar.NavBarGroup AndAlso CType(b.Tag, DevExpress.XtraNavBar.NavBarGroup).Name = "NavBarGroupOperation")
            GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(header, {EventArgs.Empty})
            Assert.NotNull(main.UserCtrlOperationMenu)
            Assert.IsType(Of DevExpress.XtraTab.XtraTabPage)(main.UserCtrlOperationMenu.Parent)
            Answering(Sub() main.Close(), Function(w) Pick(w, DialogResult.Yes))
            Globals.g_MainForm = Nothing
            Edition(before)
        End Using
    End Sub

    ' The sales start page's buttons (XtraUserCtrlSalesMenu) hand their captions to the main window,
    ' which opens the document in its tab (CallSalesModuleScreen compared only the Thai tree texts).
    ' Each screen's load then stops at its own first stop (the sales area's; its message is closed,
    ' its fault kept).
    <Fact>
    Public Sub SalesStartPageButtonsOpenTheirDocumentsInTabs()
        Using session = ProgramSession.Start()
            Dim faults As New List(Of Exception)
            Dim window = AdminTests.MainWindowWithTabs(faults)
            Dim main = Globals.g_MainForm
            Dim tabs = CType(AdminTests.M(main, "XtraTabControlMain"), DevExpress.XtraTab.XtraTabControl)
            Dim menu As New XtraUserCtrlSalesMenu
            Answering(Sub() Press(menu, "cmdSalesQuote"), Function(w) False)
            Assert.Same(main.CtrlFrmSalesQuote.Parent, tabs.SelectedTabPage)
            Answering(Sub() Press(menu, "cmdSO"), Function(w) False)
            Assert.Same(main.CtrlFrmSalesOrder.Parent, tabs.SelectedTabPage)
            ' Put away with the screens, answering what their loads still show.
            Answering(Sub()
                          window.Dispose() : main.Dispose()
                          Dim until = Date.Now.AddSeconds(1)
                          While Date.Now < until
                              Application.DoEvents()
                          End While
                      End Sub, Function(w) False)
        End Using
    End Sub

    ' The maintenance lists the settings tree (its nodes' captions, as tvRC's click hands them on) and
    ' the nav bar open in the general viewer: closing a list's tab lets its viewer go, so the entry
    ' opens it again in a new tab.
    <Fact>
    Public Sub MaintenanceListTabsOpenAgainAfterTheyAreClosed()
        Using session = ProgramSession.Start()
            Dim main = MasterDataJobsTests.LogIn(session)
            Dim tabs = CType(GetType(XtraFrmMain).GetProperty("XtraTabControlMain", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), DevExpress.XtraTab.XtraTabControl)
            Dim host As New Form
            host.Controls.Add(tabs)
            host.Show()
            Dim nodes = {"String_FrmMain_tvRC_ndItem_nd08_Text:frmUserCtrlCustomer", "String_FrmMain_tvRC_ndItem_nd09_Text:frmItemGroupMint", "String_FrmMain_tvRC_ndItem_nd10_Text:frmCtrgMaintenance",
                         "String_FrmMain_tvRC_ndItem_nd14_Text:frmUOMMaint", "String_COM_Packing_Text:frmPackingMaintenance", "String_COM_Customer_Text:frmCtrlShipper",
                         "String_FrmMain_tvRC_nd15_Text:frmOperationTaskMaint", "String_COM_Payment_Term_Text:frmCtrlTerm", "nvCustomer:ucCOG", "nvItemMaster:ucStockStatus",
                         "nvPacking:ucDoor", "nvSrTxnType:ucProduct", "nvUOM:ucItemPricing", "nvCompanyProfile:ucLcoationMerge"}
            For Each entry In nodes.Select(Function(n) n.Split(":"c))
                For Each time In {1, 2}
                    If entry(0).StartsWith("nv") Then
                        Dim item = MasterDataJobsTests.Member(Of DevExpress.XtraNavBar.NavBarItem)(main, entry(0))
                        Call If(item.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(item)).PerformClick()
                    Else
                        main.CallSettingsScreen(CStr(GetType(XtraFrmMain).Assembly.GetType("Chronos.EStockCard.My.Resources.Resources").GetProperty(entry(0), Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)))
                    End If
                    Dim viewer = MasterDataJobsTests.Member(Of XtraUserCtrlGeneralViewer)(main, entry(1))
                    Dim page = tabs.SelectedTabPage
                    Assert.Same(viewer.Parent, page)
                    main.XtraTabControlMain_CloseButtonClick(tabs, EventArgs.Empty)
                    Assert.True(viewer.IsDisposed)
                    Assert.DoesNotContain(page, tabs.TabPages.Cast(Of Object))
                Next
            Next
            host.Dispose()
        End Using
    End Sub

    ' The month-end and stock-take reports a report tab's list opens in their own tabs
    ' (under the culture modStartup.Main sets before the main window opens): closing such a tab lets
    ' its report go, so the list opens it again.
    <Fact>
    Public Sub ReportTabsOpenAgainAfterTheyAreClosed()
        Using session = ProgramSession.Start()
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en")
            Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = Globals.g_DateFormat
            Dim main = MasterDataJobsTests.LogIn(session)
            Dim tabs = CType(main.Controls.Find("XtraTabControlMain", True).Single(), DevExpress.XtraTab.XtraTabControl)
            For Each report In {"InventoryMonthEndSummary:ctrlMonthEndReport", "CycleCountSummary:ctrlStockTakeReport"}.Select(Function(n) n.Split(":"c))
                For Each time In {1, 2}
                    main.CallMenuReportToTab("Inventory", "", "Inventory", True, False, String.Empty, False)
                    Dim list = tabs.SelectedTabPage
                    Answering(Sub() CType(list.Tag, XtraUserctrlGC).MenuReportClick(report(0)), Function(w) False) ' no rows yet
                    Dim ctrl = MasterDataJobsTests.Member(Of Control)(main, report(1))
                    Assert.Same(ctrl.Parent, tabs.SelectedTabPage)
                    main.XtraTabControlMain_CloseButtonClick(tabs, EventArgs.Empty)
                    Assert.True(ctrl.IsDisposed)
                    tabs.SelectedTabPage = list
                    main.XtraTabControlMain_CloseButtonClick(tabs, EventArgs.Empty)
                    Assert.Equal(0, tabs.TabPages.Count)
                Next
            Next
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Using
    End Sub

    ''' <summary>Calls a function of the start module (modStartup, which the program keeps to itself).</summary>
    Private Shared Function StartModule(name As String) As Object
        Return GetType(XtraFrmLogin).Assembly.GetType("Startup.modStartup", True).GetMethod(name).Invoke(Nothing, Nothing)
    End Function

    ''' <summary>Answers a message box with the button of that result (Mono's boxes name their buttons so).</summary>
    Private Shared Function Pick(box As Form, result As DialogResult) As Boolean
        Dim button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = result.ToString())
        If button Is Nothing Then Return False
        button.PerformClick()
        Return True
    End Function

    ' M1: the login window's Load (shown outside the free version, modStartup.vb:335: here in the
    ' trial) asks once (promptMigrate, cleared after; the database has its [Company Profile] table); Yes (XtraFrmLogin.vb:606, g_migrationTools) opens 002's migration
    ' form with the program's connection as the destination (002's tests cover the copy itself); the
    ' utilities tree's Migrate node makes the same call (XtraFrmMain.UtilityTree.vb:182). The form shows after ~60 s: its
    ' constructor logs in to the fixed v2.16 source "(Local)" (XtraFrmMain.UtilityTree.vb:223, DBsetting.Copy),
    ' and Mono's SqlClient retries the refused connection for the whole Connection TimeOut=60 (DBsetting.vb:197).
    <Fact>
    Public Sub MigrationPromptOpensTheMigrationOnTheProgramsConnection()
        Using session = ProgramSession.Start()
            Dim main As New XtraFrmMain()
            Globals.g_MainForm = main
            Dim dest As DBsetting = Nothing
            Dim settings = AdminTests.ProgramSettings()
            settings("promptMigrate") = True
            settings("MigratedBefore") = False
            Dim login As New XtraFrmLogin()
            Dim said As New List(Of String)
            InTrial("Migration", Sub() Answering(Sub() login.Show(),
                                                 Function(w)
                                                     said.Add(w.Text)
                                                     If TypeOf w Is XtraFrmMigration Then dest = CType(GetType(XtraFrmMigration).Assembly.GetTypes().Single(Function(x) x.Name = "General").GetField("g_DestDbsetting", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), DBsetting)
                                                     Return TypeOf w IsNot XtraFrmMigration AndAlso Pick(w, DialogResult.Yes)
                                                 End Function))
            Assert.Equal({"eStockCard Pro", "Migrate Data"}, said) ' the prompt (Yes), the migration form
            Assert.False(CBool(settings("promptMigrate")))
            login.Dispose()
            Assert.Equal(session.Server.ServerName, dest.SQLServerName)
            Assert.Equal("eStock", dest.DatabaseName)
            Assert.Equal(session.Server.Login, dest.LoginUser)
            main.Dispose()
            Globals.g_MainForm = Nothing
        End Using
    End Sub

    ' Activating from the upgrade window (the main window's product registration) asks for the
    ' serial number and the activation service; the licence server refuses, the product's own refusal
    ' box shows, the window stays open and the trial's licence files stay as they were.
    <Fact>
    Public Sub ActivationRefusedLeavesTheTrialAsItWas()
        Using session = ProgramSession.Start()
            Dim psi As New Diagnostics.ProcessStartInfo("dotnet", IO.Path.Combine(SqlServerStandIn.RepoRoot, "stubs", "ActivationService", "bin", "ActivationService.dll") & " --port 0") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using service = Diagnostics.Process.Start(psi)
                Try
                    Dim port = service.StandardOutput.ReadLine().Split(" "c)(1)
                    Dim settings = AdminTests.ProgramSettings()
                    Dim url = settings("eStockCard3_eStockCardOnlineActivation_Activation")
                    settings("eStockCard3_eStockCardOnlineActivation_Activation") = "http://127.0.0.1:" & port & "/eStockCardOnlineActivation/Activation.asmx"
                    Dim mgr = Globals.g_LicenseManager
                    Dim files = {mgr.g_licenseFileName, mgr.g_CounterFileName}
                    Dim before = files.Select(Function(f) If(IO.File.Exists(f), IO.File.ReadAllBytes(f), Nothing)).ToList()
                    Dim frm As New XtraFrmUpgrade()
                    frm.Show()
                    Dim said As New List(Of String)
                    Answering(Sub() Press(frm, "cmdActivate"),
                              Function(w)
                                  said.Add(w.Text)
                                  If AllOf(w).OfType(Of TextBox).Count = 0 Then Return False
                                  AllOf(w).OfType(Of TextBox).First().Text = "SERIAL-0001"
                                  Return Pick(w, DialogResult.OK)
                              End Function)
                    ' The serial prompt, the host's two WMI boxes (machine info, clsLicenseManager), the refusal.
                    Assert.Equal({"Activation", "eStockCard", "eStockCard", "Activation"}, said)
                    Assert.True(frm.Visible)
                    Assert.True(frm.m_canceled)
                    Assert.Equal(before, files.Select(Function(f) If(IO.File.Exists(f), IO.File.ReadAllBytes(f), Nothing)).ToList())
                    frm.Close()
                    settings("eStockCard3_eStockCardOnlineActivation_Activation") = url
                Finally
                    service.Kill()
                End Try
            End Using
        End Using
    End Sub

    ' The main window's background check (bgServerCon) pings the server's host: while the host
    ' doesn't answer, the reconnect window shows; once it answers again, the check clears the flag and
    ' the program goes on. The check pings the host only, so a stopped SQL Server on a host that still
    ' answers (the stand-in on 127.0.0.1) is not noticed (XtraFrmMain.TabPagesServerCheckAndActivation.vb:219).
    <Fact>
    Public Sub LostServerShowsTheReconnectWindowAndTheProgramGoesOn()
        ' An earlier test's main window still checks the server each second: no connection ends its check.
        Globals.g_DbConnection = Nothing
        Threading.Thread.Sleep(1500)
        Using session = ProgramSession.Start()
            Dim main As New XtraFrmMain()
            Dim lost = session.Db.Copy()
            lost.SQLServerName = "nohost.invalid\ESTOCKCARD3"
            Globals.g_DbConnection = lost
            Dim seen As New List(Of String)
            Answering(Sub()
                          DirectCast(GetType(XtraFrmMain).GetProperty("bgServerCon", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(main), ComponentModel.BackgroundWorker).RunWorkerAsync()
                          Dim until = Date.Now.AddSeconds(10)
                          While seen.Count = 0 AndAlso Date.Now < until
                              Application.DoEvents()
                          End While
                      End Sub,
                      Function(w)
                          seen.Add(w.GetType().Name)
                          Globals.g_DbConnection = session.Db
                          Return False
                      End Function)
            Assert.Equal({"XtraFrmReconnect"}, seen)
            Dim flags As New List(Of Boolean)
            Dim until2 = Date.Now.AddSeconds(5)
            While Not (flags.Contains(True) AndAlso Not flags.Last()) AndAlso Date.Now < until2
                Application.DoEvents()
                If flags.Count = 0 OrElse flags.Last() <> Globals.f.ServerConnectionLost Then flags.Add(Globals.f.ServerConnectionLost)
            End While
            ' Set when the reconnect window closes, cleared when the host answers again.
            Assert.Equal({True, False}, flags.SkipWhile(Function(f) Not f))
            Globals.g_DbConnection = Nothing ' ends the check's loop
            main.Dispose()
        End Using
    End Sub

    ' Closing a document's tab saves its search panel's size under the company ID, which the
    ' screen's restore reads (XtraFrmPurchasePayment.ConfirmSearchAndBillDetail.vb:346, as nine other documents' docks do), so
    ' the reopened tab has the width the user left; its header fields (lycMain) are saved under the
    ' key the screen's Load restores (XtraFrmPurchasePayment.LoadAndConvertFrom.vb:101), so a field the user hid stays
    ' hidden. The tabs' grids are saved under keys their restores do not read (cModulePurchase
    ' against PurchasePaymentDetail and the like).
    <Fact>
    Public Sub ReopenedTabKeepsTheSearchPanelWidthItWasClosedWith()
        Using session = ProgramSession.Start()
            Dim faults As New List(Of Exception)
            Dim window = AdminTests.MainWindowWithTabs(faults)
            Dim main = Globals.g_MainForm
            Dim tabs = CType(AdminTests.M(main, "XtraTabControlMain"), DevExpress.XtraTab.XtraTabControl)
            Dim open = Function()
                           Answering(Sub() main.CallPurchaseModuleScreen(New XtraUserCtrlPurchaseMenu().Controls.Find("cmdPurchasePayment", True)(0).Text), Function(w) False)
                           Return MasterDataJobsTests.Member(Of Control)(main.CtrlFrmPurchasePayment, "DockPanelSearch")
                       End Function
            ' The header's layout as no earlier run left it (each hides one more field).
            IO.File.Delete(UserLayoutFile.FilePath("PurchasePaymentHeader", ProgramSession.UserID, Globals.g_CompanyID))
            Dim panel = open()
            Dim width = panel.Width + New Random().Next(20, 80)
            panel.Width = width
            Dim fields = Function() MasterDataJobsTests.Member(Of DevExpress.XtraLayout.LayoutControl)(main.CtrlFrmPurchasePayment, "lycMain")
            Dim field = fields().Items.OfType(Of DevExpress.XtraLayout.LayoutControlItem).Last(Function(i) i.Name <> "" AndAlso Not i.IsHidden)
            field.HideToCustomization()
            Answering(Sub() main.XtraTabControlMain_CloseButtonClick(tabs, EventArgs.Empty), Function(w) False)
            Assert.Equal(width, open().Width)
            Assert.True(fields().Items.First(Function(i) i.Name = field.Name).IsHidden)
            window.Dispose()
        End Using
    End Sub

    ' Closing the main window asks first; No keeps it open, Yes saves the navigation layout
    ' (the file the next start reads back: the pane's width, how many group buttons it shows, the
    ' open group) and closes it.
    <Fact>
    Public Sub ExitAsksAndSavesTheNavigationLayout()
        Using session = ProgramSession.Start()
            Dim layout = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\eStockCard\" & ProgramSession.UserID & ".xml"
            If IO.File.Exists(layout) Then IO.File.Delete(layout)
            Dim before = Edition("")
            Dim main As New XtraFrmMain()
            Globals.g_MainForm = main
            main.Show()
            Application.DoEvents()
            Dim pane = CType(Field(main, "NavBarControl"), DevExpress.XtraNavBar.NavBarControl)
            pane.Width = 300
            pane.NavigationPaneMaxVisibleGroups = 4
            ' The user opens the sales group (its header; shown as the pc and lite editions show it,
            ' XtraFrmMain.UserManagerPrivileges.vb:64): the pane shows one group at a time.
            pane.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup).Single(Function(g) g.Name = "NavBarGroupSales").Visible = True
            Application.DoEvents()
            Dim header = pane.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).OfType(Of Button).
                First(Function(b) CType(b.Tag, DevExpress.XtraNavBar.NavBarGroup).Name = "NavBarGroupSales")
            GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(header, {EventArgs.Empty})
            Answering(Sub() main.Close(), Function(w) Pick(w, DialogResult.No))
            Assert.True(main.Visible)
            Answering(Sub() main.Close(), Function(w) Pick(w, DialogResult.Yes))
            Assert.False(main.Visible)
            Assert.True(IO.File.Exists(layout))
            ' The next start's main window reads it back: every group stays in the pane (the sales and
            ' purchasing groups were read under names the file never wrote, so a restore hid them).
            Dim [next] As New XtraFrmMain()
            Globals.g_MainForm = [next]
            [next].Show()
            Application.DoEvents()
            Dim restored = CType(Field([next], "NavBarControl"), DevExpress.XtraNavBar.NavBarControl)
            Dim groups = restored.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)
            Assert.Equal(7, groups.Count(Function(g) g.NavigationPaneVisible))
            ' The group the user left open is the one open again (the file kept the sales group as
            ' "Operation"), with the pane as it was.
            Assert.Equal({"NavBarGroupSales"}, groups.Where(Function(g) g.Expanded).Select(Function(g) g.Name))
            Assert.Equal({300, 4}, {restored.Width, restored.NavigationPaneMaxVisibleGroups})
            ' The product registration (software info group) rebuilds the trees when it closes; the
            ' pane stays on the group the user opened since.
            header = restored.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).OfType(Of Button).
                First(Function(b) CType(b.Tag, DevExpress.XtraNavBar.NavBarGroup).Name = "NavBarGroupSoftwareInfo")
            GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(header, {EventArgs.Empty})
            Answering(Sub() CType(GetType(XtraFrmMain).GetProperty("nvProductRegister", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue([next]), DevExpress.XtraNavBar.NavBarItem).Links(0).PerformClick(),
                      Function(w) w.GetType() Is GetType(XtraFrmUpgrade) AndAlso w.BeginInvoke(New Action(Sub() Press(w, "cmdCancel"))) IsNot Nothing)
            Assert.Equal({"NavBarGroupSoftwareInfo"}, groups.Where(Function(g) g.Expanded).Select(Function(g) g.Name))
            Answering(Sub() [next].Close(), Function(w) Pick(w, DialogResult.Yes))
            Globals.g_MainForm = Nothing
            Edition(before)
        End Using
    End Sub

    ' The login's own steps (XtraFrmLogin.LoginToSystem, the Login button's twin that the free
    ' edition calls) refuse a wrong password, then find the company, verify the administrator, find
    ' the new database's schema at the program's version (ClsProcessDDL: nothing to upgrade) and
    ' read the privileges.
    <Fact>
    Public Sub AdministratorLogsInToTheCompany()
        Using session = ProgramSession.Start()
            Globals.g_CurrentUserID = Nothing
            Globals.g_CompanyID = 0
            Dim login As New XtraFrmLogin()
            Field(login, "cmbCompany").Text = ProgramSession.CompanyName
            Field(login, "txtUserID").Text = ProgramSession.UserID
            Field(login, "txtPassword").Text = "wrong"
            Answering(Sub() login.LoginToSystem(), Function(w) False) ' the refusal's message box
            Assert.False(login.LoginOK)
            Assert.Null(Globals.g_CurrentUserID)
            Field(login, "txtPassword").Text = ProgramSession.Password
            login.LoginToSystem()
            Assert.True(login.LoginOK)
            Assert.Equal(CInt(session.Scalar("SELECT intCompanyID FROM tblCompany WHERE StrCompanyName = @p0", ProgramSession.CompanyName)), Globals.g_CompanyID)
            Assert.Equal(ProgramSession.UserID, Globals.g_CurrentUser.UserID)
            Assert.True(Globals.g_CurrentUser.IsPrivilegesCodeAllowed("ADMIN"))
            Assert.True(Globals.g_CurrentUser.IsAdministratorGroup(ProgramSession.UserID))
            Assert.Equal("3.0.0", session.Scalar("SELECT TOP 1 Version FROM LEStockCardType ORDER BY RowID DESC"))
            ' After the login the start takes the edition counts (modStartup.Main); suppliers as clsSupplier writes them.
            session.Execute("INSERT INTO Chronos_Supplier (strSuppCode, strSuppName, intStatusID, intCompanyID) VALUES ('S1', 'Supplier One', 1, @p0)", Globals.g_CompanyID)
            Globals.g_ProductArray.ReadValueAfterLoginForms()
            Assert.Equal(1, Globals.g_LimitCheck.GetInitialSupplierCountFromDB(session.Db))
            login.Dispose()
        End Using
    End Sub

End Class
