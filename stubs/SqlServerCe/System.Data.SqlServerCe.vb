' Stand-in for SQL Server Compact (namespace System.Data.SqlServerCe), which only runs on Windows:
' SqlCeEngine, SqlCeConnection, SqlCeCommand and SqlCeException with the members the product calls.
' The work is handed on to Mono.Data.Sqlite: the .sdf file named by "Data Source" is one SQLite database.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    ''' <summary>The error SQL Server Compact raises.</summary>
    Public Class SqlCeException
        Inherits DbException

        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    ''' <summary>Creates the database file a connection string names.</summary>
    Public Class SqlCeEngine
        Implements IDisposable
        Private ReadOnly m_file As String

        Public Sub New(connectionString As String)
            m_file = SqlCeConnection.DataSourceOf(connectionString)
        End Sub

        ''' <summary>Makes a new, empty database file; like SQL Server Compact, fails if the file is already there.</summary>
        Public Sub CreateDatabase()
            If File.Exists(m_file) Then Throw New SqlCeException("The database file already exists. [ File name = " & m_file & " ]")
            SqliteConnection.CreateFile(m_file)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A connection to one .sdf file.</summary>
    Public Class SqlCeConnection
        Private ReadOnly m_file As String
        Private ReadOnly m_inner As SqliteConnection

        Public Sub New(connectionString As String)
            m_file = DataSourceOf(connectionString)
            m_inner = New SqliteConnection("Data Source=" & m_file & ";Version=3;FailIfMissing=True")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return m_inner.State
            End Get
        End Property

        ''' <summary>Like SQL Server Compact, a file that is not there is an error (it is not made).</summary>
        Public Sub Open()
            If Not File.Exists(m_file) Then Throw New SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " & m_file & " ]")
            m_inner.Open()
        End Sub

        Public Sub Close()
            m_inner.Close()
        End Sub

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                Return m_inner
            End Get
        End Property

        ''' <summary>The file a connection string's Data Source names, with the product's backslashes made into this machine's separator.</summary>
        Friend Shared Function DataSourceOf(connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            Dim value As Object = Nothing
            If Not builder.TryGetValue("Data Source", value) Then Throw New ArgumentException("The connection string names no Data Source.")
            Return CStr(value).Trim().Replace("\"c, Path.DirectorySeparatorChar)
        End Function
    End Class

    ''' <summary>One SQL statement on a connection.</summary>
    Public Class SqlCeCommand
        Implements IDisposable
        Private ReadOnly m_inner As SqliteCommand

        Public Sub New(commandText As String, connection As SqlCeConnection)
            m_inner = New SqliteCommand(commandText, connection.Inner)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Try
                Return m_inner.ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            m_inner.Dispose()
        End Sub
    End Class

End Namespace
