Imports System.Data.SqlClient
Imports System.IO

Partial Public Class XtraFrmUserManager

    ' Names of the tables of mdsUserManager: users, groups, users' groups, groups' privileges.
    Private Const TABLE_USER As String = "AccessUser"
    Private Const TABLE_GROUP As String = "AccessGroup"
    Private Const TABLE_GROUPACCESS As String = "AccessUsersInGroups"
    Private Const TABLE_GROUPPRIVILEGES As String = "AccessGroupPrivileges"

    ''' <summary>
    ''' The company's users, groups, memberships and group privileges under the table and column
    ''' names the grids and the save read ([User], UserGroup, VerifyGroupForUser, GroupPrivilege);
    ''' the grids hide the first column and caption the next two.
    ''' </summary>
    Private Function LoadUserManagerTables() As DataSet
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        gcurrentServer.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = gcurrentServer.DBConnection
        da.SelectCommand.Parameters.AddWithValue("@CompanyID", currentDataBase)
        da.SelectCommand.CommandText = "SELECT RowPointer AS rowID, RealName, UserID AS userID, Department, UserPasswd AS Password, PictureID FROM [User] WHERE CompanyID = @CompanyID ORDER BY UserID"
        da.Fill(ds, TABLE_USER)
        ' The handlers tell the administrator by UserAlias: the login, also of a user added here.
        ds.Tables(TABLE_USER).Columns.Add("UserAlias", GetType(String), "userID")
        da.SelectCommand.CommandText = "SELECT GroupName AS rowID, GroupName, GroupDesc FROM UserGroup WHERE CompanyID = @CompanyID ORDER BY GroupName"
        da.Fill(ds, TABLE_GROUP)
        da.SelectCommand.CommandText = "SELECT DISTINCT GroupName, UserID AS userID FROM VerifyGroupForUser WHERE CompanyID = @CompanyID"
        da.Fill(ds, TABLE_GROUPACCESS)
        da.SelectCommand.CommandText = "SELECT g.GroupName, g.PrivilegesCode AS Privileges, p.Name AS strModuleCaption FROM GroupPrivilege g LEFT JOIN Privileges p ON p.Code = g.PrivilegesCode WHERE g.CompanyID = @CompanyID"
        da.Fill(ds, TABLE_GROUPPRIVILEGES)
        da.Dispose()
        gcurrentServer.CloseDB()
        Return ds
    End Function

    ''' <summary>The administrator account (the default user the company is created with); it can't be removed or regrouped.</summary>
    Private ReadOnly Property adminUserName As String
        Get
            Return My.Settings.default_user
        End Get
    End Property

    ''' <summary>The administrators' group (ClsAddNewUser's admin role); its privileges can't be changed.</summary>
    Private Const adminGroupName As String = "Administrator"

    ''' <summary>The user row the grid's focus is on (the same row under each name the pieces use).</summary>
    Private Property currentUserRow As DataRow
        Get
            Return SelectedUser
        End Get
        Set(ByVal value As DataRow)
            SelectedUser = value
        End Set
    End Property

    Private ReadOnly Property CurrentUser_DR As DataRow
        Get
            Return SelectedUser
        End Get
    End Property

    ''' <summary>The group row the grid's focus is on.</summary>
    Private Property currentGroupRow As DataRow
        Get
            Return SelectedGroup
        End Get
        Set(ByVal value As DataRow)
            SelectedGroup = value
        End Set
    End Property

    ''' <summary>Privileges checked in the tree for the focused group.</summary>
    Private oPrivilegesList As New ArrayList

    ''' <summary>The privileges and their groups the privilege tree is built from, as the Load reads them.</summary>
    Private ReadOnly Property mPrivilegesDS As DataSet
        Get
            Return dsModulePrivileges
        End Get
    End Property

    Private ReadOnly Property privilegesPreferencesDS As DataSet
        Get
            Return dsModules
        End Get
    End Property

    ''' <summary>Groups and their privileges checked before a save (tables Groups and Privileges).</summary>
    Private dsUsers As New DataSet

    ''' <summary>Captions and column names of the privilege tree, by key.</summary>
    Private ReadOnly Property LocRM As Resources.ResourceManager
        Get
            Return My.Resources.ResourceManager
        End Get
    End Property

    ''' <summary>The company database and the company the users are kept for.</summary>
    Private ReadOnly Property gcurrentServer As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property currentDataBase As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>A value as a quoted literal of a DataTable filter.</summary>
    Private Function UDF(ByVal value As String) As String
        Return "'" & StockCardString.Encode(value) & "'"
    End Function

    ''' <summary>The session the user manager works in: database, company, main window.</summary>
    Private NotInheritable Class AppSession
        Public Shared ReadOnly Property DBConnection As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property CompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property MainForm As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property
    End Class

    ''' <summary>The logged-in user and its organisation's pictures.</summary>
    Private NotInheritable Class GlobalSettings
        Public Shared ReadOnly MyCurrentOrg As New CurrentOrganisation
    End Class

    Private NotInheritable Class CurrentOrganisation
        Public ReadOnly Property MyCurrentUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>The picture stored under the ID, Nothing when there is none.</summary>
        Public Function getImg(ByVal id As Long) As Byte()
            Return ClsSystem.GetItemImagebyID(id)
        End Function
    End Class

    ''' <summary>Text made safe between single quotes of a DataTable filter: each ' doubled.</summary>
    Private NotInheritable Class StockCardString
        Public Shared Function Encode(ByVal value As String) As String
            If value Is Nothing Then Return String.Empty
            Return value.Replace("'", "''")
        End Function
    End Class

    ''' <summary>The users' pictures under the names the pieces use.</summary>
    Private NotInheritable Class ImageBuffer
        Public Shared Function AddImage(ByVal img As Image) As Long
            Return CPMModulelib.InsertPicture(img)
        End Function
    End Class

    ''' <summary>
    ''' Keeps a user's picture: the image is written as a PNG file into the program's picture folder
    ''' and listed in table pictures (id, kfilename), whose id is returned; -1 when it can't be kept.
    ''' </summary>
    Private NotInheritable Class CPMModulelib
        Public Shared Function InsertPicture(ByVal img As Image) As Long
            Try
                Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName, "Pictures")
                Directory.CreateDirectory(folder)
                Dim fileName As String = Path.Combine(folder, Guid.NewGuid.ToString("N") & ".png")
                img.Save(fileName, Imaging.ImageFormat.Png)
                Using conn As New SqlConnection(g_DbConnection.DBConnectionString)
                    conn.Open()
                    Using cmd As New SqlCommand("INSERT INTO pictures (kfilename) VALUES (@kfilename); SELECT CAST(SCOPE_IDENTITY() AS bigint)", conn)
                        cmd.Parameters.AddWithValue("@kfilename", fileName)
                        Return CLng(cmd.ExecuteScalar())
                    End Using
                End Using
            Catch ex As Exception
                Return -1
            End Try
        End Function
    End Class

End Class
