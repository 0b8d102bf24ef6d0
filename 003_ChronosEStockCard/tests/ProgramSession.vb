Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

''' <summary>
''' A logged-in session of the program for tests of the screens the main window opens.
''' Start() starts the SQL Server stand-in (new database with the product's schema), connects as
''' the program does (a DBsetting in Globals.g_DbConnection, which g_DB, gdbSetting and the other
''' names read), registers a company (tblCompany, tbCompany) and its administrator through the
''' user manager (ClsUserManager: group Administrator with every privilege, user admin/admin;
''' tbUser for the free edition's automatic login), and then logs in as XtraFrmLogin.LoginToSystem
''' does: g_CompanyID from Common.getCompanyID, g_CompanyName, the user verified by
''' ClsUserManager.VerifyUserName with its privileges read (g_CurrentUser), and the licence state
''' (g_LicenseManager from the licence files in place, gFCversion, g_ProductArray). Dispose stops the
''' stand-in and clears the session.
''' </summary>
Public Class ProgramSession
    Implements IDisposable

    Public Const CompanyName As String = "Test Company"
    Public Const UserID As String = "admin"
    Public Const Password As String = "admin"

    Public ReadOnly Property Server As SqlServerStandIn
    Public ReadOnly Property Db As DBsetting

    ''' <summary>With localInstance:=True the program connects through this machine's instance
    ''' (host name\ESTOCKCARD3, the stand-in's SQL Browser on UDP 1434).</summary>
    Public Shared Function Start(Optional localInstance As Boolean = False) As ProgramSession
        Return New ProgramSession(localInstance)
    End Function

    Private Sub New(localInstance As Boolean)
        ' Mono's file dialogs open in the desktop folder when the folder they last used is gone, and
        ' refuse every name while that folder is missing: for the tests it is a folder of their own in
        ' the temp folder. It holds no pictures: the dialog makes their thumbnails on a thread that
        ' waits for the dialog, and the dialog's close waits for that thread (a hang).
        Dim desktop = IO.Path.Combine(IO.Path.GetTempPath(), "estockcard-tests-desktop")
        IO.Directory.CreateDirectory(desktop)
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        Server = New SqlServerStandIn(browser:=localInstance)
        Db = New DBsetting With {.SQLServerName = If(localInstance, Environment.MachineName & "\" & glb.DBMS_INSTANCE_NAME, Server.ServerName), .DatabaseName = "eStock",
                                 .DataBaseAuthentication = "SQL", .LoginUser = Server.Login, .Password = Server.Password}
        If Db.LoginDB() Is Nothing Then Throw New InvalidOperationException(Db.TestLogin())
        Globals.g_DbConnection = Db
        Execute("INSERT INTO tblCompany (StrCompanyCode, StrCompanyName) VALUES ('TC', @p0)", CompanyName)
        Dim id As Integer = Common.getCompanyID(Db, CompanyName)
        Execute("INSERT INTO tbUser (UserName, FirstName, LastName, CompanyID, Active) VALUES (@p0, 'Admin', 'User', @p1, 'Y')", UserID, id)
        Dim users As New ClsUserManager(Db)
        users.AddGroupRow(New ClsUserManager.GroupTable With {.strGroupName = "Administrator", .intCompanyID = id, .strType = DataSetOperation.Added})
        For Each code In PrivilegeCodes()
            Execute("INSERT INTO Privileges (Code, Name) VALUES (@p0, @p0)", code)
            users.AddGroupPrivileges(New ClsUserManager.GroupPrivilegesTable With {.strGroupName = "Administrator", .strPrivileges = code, .IntCompanyID = id, .strType = DataSetOperation.Added})
        Next
        users.Save()
        users.AddUserRow(New ClsUserManager.UserTable With {.StrUserID = UserID, .strUserPasswd = Password, .strRealName = "Admin User", .IntCompanyID = id, .strType = DataSetOperation.Added})
        users.AddUserGroup(New ClsUserManager.UserGroupTable With {.strUserID = UserID, .srtGroupName = "Administrator", .intCompanyID = id, .strType = DataSetOperation.Added})
        users.Save()
        ' The login's own steps (XtraFrmLogin.LoginToSystem after the company is chosen).
        Globals.g_CompanyID = id
        Globals.g_CompanyName = CompanyName
        Dim user As New ClsUserManager(Db)
        If Not user.VerifyUserName(UserID, Password, id) Then Throw New InvalidOperationException("The seeded administrator does not log in.")
        Globals.g_CurrentUserID = user
        user.ReadPrivileges(id)
        ' The licence state and edition limits the start sets before the login (modStartup.Main).
        Globals.g_LicenseManager = Licensing.Activation.GetLicenseManager(Globals.g_AppCompanyName, Globals.g_AppProductName)
        Globals.gFCversion = Licensing.Activation.g_IsFreeVersion
        Globals.gUserProgramData = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & Globals.g_AppCompanyName & "\" & Globals.g_AppProductName
        Globals.g_ProductArray = New ProductEditionLimitControl(String.Empty) ' no package module: no activation set one
    End Sub

    ''' <summary>ADMIN and the codes the main window checks before it shows a node (its *_Reading constants).</summary>
    Public Shared Function PrivilegeCodes() As String()
        Dim codes = GetType(XtraFrmMain).GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).
            Where(Function(f) f.IsLiteral AndAlso f.Name.EndsWith("_Reading")).Select(Function(f) CStr(f.GetRawConstantValue()))
        Return {"ADMIN"}.Concat(codes).ToArray()
    End Function

    ''' <summary>Runs one statement on the session's database with values @p0, @p1, ...</summary>
    Public Function Execute(sql As String, ParamArray values As Object()) As Integer
        Using conn As New SqlClient.SqlConnection(Server.ConnectionString()), cmd As New SqlClient.SqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The first column of the first row of a query on the session's database.</summary>
    Public Function Scalar(sql As String, ParamArray values As Object()) As Object
        Using conn As New SqlClient.SqlConnection(Server.ConnectionString()), cmd As New SqlClient.SqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Globals.g_CurrentUserID = Nothing
        Globals.g_CompanyID = 0
        Globals.g_CompanyName = String.Empty
        Globals.g_DbConnection = Nothing
        Server.Dispose()
    End Sub
End Class
