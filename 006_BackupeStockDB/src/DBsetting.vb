Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.Win32

''' <summary>
''' Holds the connection settings. Only TestLogin and LoginDB build the connection string, so
''' calling OpenDB before either of them uses an empty string.
''' </summary>
Public Class DBsetting
    Private m_strServerName As String = "Localhost"
    Private m_StrServerDBName As String = "eStock"

    Private m_loginuser As String = "sa"
    Private m_loginpass As String = "<password>"

    Private m_dbConn As SqlConnection
    Private m_connectionString As String = String.Empty

    Private m_authentication As String = "SQL"

    ''' <summary>
    ''' Property for SQLServer name or IP Address.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SQLServerName() As String
        Get
            Return m_strServerName
        End Get
        Set(ByVal value As String)
            m_strServerName = value
        End Set
    End Property

    ''' <summary>
    ''' Property for Database name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DatabaseName() As String
        Get
            Return m_StrServerDBName
        End Get
        Set(ByVal value As String)
            m_StrServerDBName = value
        End Set
    End Property

    ''' <summary>
    ''' Property for Login User Name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LoginUser() As String
        Get
            Return m_loginuser
        End Get
        Set(ByVal value As String)
            m_loginuser = value
        End Set
    End Property
    ''' <summary>
    ''' Property for Password for Login user name.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password() As String
        Get
            Return m_loginpass
        End Get
        Set(ByVal value As String)
            m_loginpass = value
        End Set
    End Property

    ''' <summary>
    ''' Property for Connection.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DBConnection() As SqlConnection
        Get
            Return m_dbConn
        End Get
    End Property

    ''' <summary>
    ''' Property for SQLAuthentication.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DataBaseAuthentication() As String
        Get
            Return m_authentication
        End Get
        Set(ByVal value As String)
            m_authentication = value
        End Set
    End Property

    ''' <summary>
    ''' Property for database connection string
    ''' </summary>
    ''' <value>any string</value>
    ''' <returns>connection string</returns>
    ''' <remarks></remarks>
    Public Property DBConnectionString() As String
        Get
            Return m_connectionString
        End Get
        Set(ByVal value As String)
            m_connectionString = value
        End Set
    End Property

    ''' <summary>
    ''' DB Object Constructor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Open connection to database.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenDB()
        ' A new connection is made only when none exists or the current one is Closed. An Open or
        ' Connecting connection is kept, and a closed one is replaced by a new object rather than
        ' reopened.
        If m_dbConn Is Nothing = False Then
            If m_dbConn.State = ConnectionState.Closed Then
                m_dbConn = New SqlConnection(m_connectionString)
                m_dbConn.Open()
            End If
        Else
            m_dbConn = New SqlConnection(m_connectionString)
            m_dbConn.Open()
        End If
    End Sub

    ''' <summary>
    ''' Construct connection string and return string message.
    ''' </summary>
    ''' <returns>"OK" for success or Error message for fail.</returns>
    ''' <remarks></remarks>
    Public Function TestLogin() As String
        Try
            ' Any DataBaseAuthentication value other than "SQL" selects Windows integrated
            ' security. Either branch also rewrites m_connectionString, so a later OpenDB uses the
            ' settings tested here.
            Dim tmp As New SqlConnection
            'Check for SQLAuthentication -> connectionstring for SQL
            If m_authentication = "SQL" Then
                'Make connection for Login to DB
                m_connectionString = "Data Source=" & m_strServerName & "; Initial Catalog=" _
                        & m_StrServerDBName & ";User ID=" & m_loginuser _
                        & " ;Password=" & m_loginpass & "; Connection Timeout=60; "
                tmp.ConnectionString = m_connectionString
                tmp.Open()
            Else 'Using Windows Integrated Security
                'Make connection for Login to DB
                m_connectionString = "Data Source=" & m_strServerName & "; Initial Catalog=" _
                        & m_StrServerDBName & "; Integrated Security=SSPI; Connection Timeout=60; "
                tmp.ConnectionString = m_connectionString
                tmp.Open()
            End If

            'Beause this function is test connection then close it.
            tmp.Dispose()
        Catch ex As Exception
            ' Every failure comes back as the exception text, so callers must compare the result
            ' with the literal "OK".
            Return ex.Message
        End Try

        Return "OK"
    End Function

    ''' <summary>
    ''' Construct connection string and return connection for granted. If failed nothing is return
    ''' </summary>
    ''' <returns>SqlConnection Object, nothing if fail</returns>
    ''' <remarks>if fail you must check error from TestLogin() function</remarks>
    Public Function LoginDB() As SqlConnection

        Try

            ' Each call replaces m_dbConn. A connection returned by an earlier call is not closed
            ' here, so the caller still has to close it.
            m_dbConn = New SqlConnection
            If m_authentication = "SQL" Then
                'Make connection to Database Server for database operation (Create DB table etc..)
                m_connectionString = "Data Source=" & m_strServerName & "; Initial Catalog=" _
                        & m_StrServerDBName & ";User ID=" & m_loginuser _
                        & " ;Password=" & m_loginpass & "; Connection TimeOut=60;"
                m_dbConn.ConnectionString = m_connectionString
                m_dbConn.Open()
            Else
                'Make connection to Database Server for database operation (Create DB table etc..)

                m_connectionString = "Data Source=" & m_strServerName & "; Initial Catalog=" _
                        & m_StrServerDBName & "; Integrated Security=SSPI; Connection TimeOut=60;"
                m_dbConn.ConnectionString = m_connectionString
                m_dbConn.Open()

            End If
            Return (m_dbConn)
        Catch ex As Exception
            ' After a failure m_dbConn is a new unopened connection rather than Nothing, so
            ' CloseDB still works on it. The reason for the failure is only available through
            ' TestLogin.
            m_dbConn = New SqlConnection
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Close DB if Db is open.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseDB()
        ' Only the Open and Connecting states are closed. The object is kept, and OpenDB replaces
        ' it the next time it is used.
        If m_dbConn Is Nothing = False Then
            If m_dbConn.State = ConnectionState.Open Then
                m_dbConn.Close()
            ElseIf m_dbConn.State = ConnectionState.Connecting Then 'bug 4164
                m_dbConn.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copy dbsetting from the current setting.
    ''' </summary>
    ''' <returns>DBsetting</returns>
    ''' <remarks></remarks>
    Public Function Copy() As DBsetting
        ' The copy logs in on its own through LoginDB, so it builds its own connection string and
        ' needs a reachable server. If that login fails, the copy is still returned with an
        ' unopened connection.
        Dim temp As New DBsetting
        With temp
            .SQLServerName = m_strServerName
            .Password = m_loginpass
            .LoginUser = m_loginuser
            .DataBaseAuthentication = m_authentication
            .DatabaseName = m_StrServerDBName
            .LoginDB()
        End With

        Return temp
    End Function

End Class
