' Keeps SQL Server connection settings and builds a connection string from them, picking one of
' two layouts by comparing _DataBaseAuthentication to a fixed value. TestLogin builds the string
' and opens a throwaway connection only to report the outcome. LoginDB builds it and keeps the
' opened connection in _DBConnection, which DBConnection, OpenDB and CloseDB share. OpenDB builds
' nothing itself and reuses _DBConnectionString, so TestLogin, LoginDB or the DBConnectionString
' setter must run first.
Imports System.Data.SqlClient


Public Class DBsetting

    Private _SQLServerName As String = N36486508545C6D9FCB9DD6BA07C8E128
    Private _DatabaseName As String = N1915AA535F5805256ED1D53125F4B2A5
    Private _LoginUser As String = N50AAD318FE5E33C6D85B1F9C72E0D69F
    Private _Password As String = NEAEC6FD50020A01476151AD26D4D2509
    ''' <summary>
    ''' Assigned only by LoginDB and OpenDB, and stays Nothing until one of them runs.
    ''' </summary>
    Private _DBConnection As SqlConnection
    Private _DataBaseAuthentication As String = N0183E4E52D4D83BC1238D1CECDC6D5D4
    ''' <summary>
    ''' LoginDB and TestLogin overwrite this on every call, so a value set through
    ''' DBConnectionString lasts only until the next of those calls.
    ''' </summary>
    Private _DBConnectionString As String = String.Empty

    ''' <summary>
    ''' Returns the exception message if opening fails, otherwise a fixed result value; either way
    ''' the string just tried stays in _DBConnectionString for OpenDB.
    ''' </summary>
    Public Function TestLogin() As String
        Dim tConn As SqlConnection
        Dim ErrMessage As String
        Try
            tConn = New SqlConnection
            If Me._DataBaseAuthentication = N29A900B66D8B61853F8F7F4CFED63F44 Then
                Me._DBConnectionString = NF083D33ACF1D02260D0B1B94590CD211 + Me._SQLServerName + N2C58EDA76317A81FB4667C2DA4CEFF4E + Me._DatabaseName + N9361DFB6F024DE87E3FB8CE5B73A2109 + Me._LoginUser + NB5714D38BD4540D3BBBDF2B18A5898EA + Me._Password + NC04EB55DC6AC94587E058DEFB91AC87D
                tConn.ConnectionString = Me._DBConnectionString
                tConn.Open()
            Else
                ' This non-matching layout uses different pieces than the one in LoginDB, so the
                ' stored string depends on which of the two methods ran last.
                Me._DBConnectionString = N3CE4AFFF6CC3286DDB8C00B9F30FEACB + Me._SQLServerName + N2C58EDA76317A81FB4667C2DA4CEFF4E + Me._DatabaseName + ND8FF4BC72390F18AF03AF8A8520415AA
                tConn.ConnectionString = Me._DBConnectionString
                tConn.Open()
            End If
            tConn.Dispose()
        Catch ex As Exception
            ErrMessage = ex.Message
            Return ErrMessage
        End Try
        ErrMessage = N11D8F478F61FBDA3A0DAF5F050A8C60B
        Return ErrMessage
    End Function

    Public Property SQLServerName() As String
        Get
            Return _SQLServerName
        End Get
        Set(ByVal Value As String)
            _SQLServerName = Value
        End Set
    End Property
    Public Property DatabaseName() As String
        Get
            Return _DatabaseName
        End Get
        Set(ByVal Value As String)
            _DatabaseName = Value
        End Set
    End Property
    Public Property LoginUser() As String
        Get
            Return _LoginUser
        End Get
        Set(ByVal Value As String)
            _LoginUser = Value
        End Set
    End Property
    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property

    Public ReadOnly Property DBConnection() As SqlConnection
        Get
            Return _DBConnection
        End Get
    End Property

    Public Property DataBaseAuthentication() As String
        Get
            Return Me._DataBaseAuthentication
        End Get
        Set(ByVal value As String)
            Me._DataBaseAuthentication = value
        End Set
    End Property

    Public Property DBConnectionString() As String
        Get
            Return Me._DBConnectionString
        End Get
        Set(ByVal value As String)
            Me._DBConnectionString = value
        End Set
    End Property


    ''' <summary>
    ''' A connection in any state but Closed is left as it is, and a Closed one is replaced by a new
    ''' object rather than reopened. Open has no catch here, so its failures reach the caller.
    ''' </summary>
    Public Sub OpenDB()

        If _DBConnection IsNot Nothing Then
            If _DBConnection.State = ConnectionState.Closed Then
                _DBConnection = New SqlConnection(_DBConnectionString)
                _DBConnection.Open()
            End If
        Else
            _DBConnection = New SqlConnection(_DBConnectionString)
            _DBConnection.Open()
        End If


    End Sub

    ''' <summary>
    ''' Returns the opened connection, or Nothing on any failure. In that case _DBConnection becomes
    ''' a fresh unopened connection, so DBConnection is not Nothing afterwards.
    ''' </summary>
    Public Function LoginDB() As SqlConnection
        Try
            _DBConnection = New SqlConnection

            If Me._DataBaseAuthentication = N29A900B66D8B61853F8F7F4CFED63F44 Then
                Me._DBConnectionString = NF083D33ACF1D02260D0B1B94590CD211 + Me._SQLServerName + N2C58EDA76317A81FB4667C2DA4CEFF4E + Me._DatabaseName + N9361DFB6F024DE87E3FB8CE5B73A2109 + Me._LoginUser + NB5714D38BD4540D3BBBDF2B18A5898EA + Me._Password + NC04EB55DC6AC94587E058DEFB91AC87D
                _DBConnection.ConnectionString = Me._DBConnectionString
                _DBConnection.Open()

            Else
                Me._DBConnectionString = N1B7096521B36470536E20E0FC7BF1EA8 & _SQLServerName & N0CEEBA0F7441DFFD45935961D7653C31
                _DBConnection.ConnectionString = Me._DBConnectionString
                _DBConnection.Open()

            End If

            Return _DBConnection
        Catch ex As Exception
            _DBConnection = New SqlConnection
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Closes only when the state is Open or Connecting. The object is kept, so OpenDB later sees
    ''' it as Closed and replaces it.
    ''' </summary>
    Public Sub CloseDB()
        If _DBConnection IsNot Nothing Then
            If _DBConnection.State = ConnectionState.Open Then
                _DBConnection.Close()
            ElseIf _DBConnection.State = ConnectionState.Connecting Then
                _DBConnection.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The connection string is not copied because LoginDB rebuilds it from the copied fields. The
    ''' copy is returned even if that login fails, and its DBConnection is then unopened.
    ''' </summary>
    Public Function Copy() As DBsetting
        Dim tDBsetting As New DBsetting
        tDBsetting.SQLServerName = _SQLServerName
        tDBsetting.Password = _Password
        tDBsetting.LoginUser = _LoginUser
        tDBsetting.DataBaseAuthentication = _DataBaseAuthentication
        tDBsetting.DatabaseName = _DatabaseName
        tDBsetting.LoginDB()
        Return tDBsetting
    End Function

End Class
