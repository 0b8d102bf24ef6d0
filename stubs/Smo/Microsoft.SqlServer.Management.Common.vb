' Stand-in for SQL Server Management Objects (SMO), namespace Microsoft.SqlServer.Management.Common:
' the connection the SMO objects work through, over System.Data.SqlClient.
Imports System.Text.RegularExpressions

Namespace Microsoft.SqlServer.Management.Common

    ''' <summary>A connection to an instance of SQL Server, made from a name and SQL login or from a SqlConnection.</summary>
    Public Class ServerConnection
        Private ReadOnly m_connection As SqlConnection

        ''' <summary>Seconds a statement may run (SMO's default is 600).</summary>
        Public Property StatementTimeout As Integer = 600

        Public Sub New(serverInstance As String, userName As String, password As String)
            Dim builder As New SqlConnectionStringBuilder()
            builder.DataSource = serverInstance
            builder.UserID = userName
            builder.Password = password
            m_connection = New SqlConnection(builder.ConnectionString)
        End Sub

        Public Sub New(sqlConnection As SqlConnection)
            m_connection = sqlConnection
        End Sub

        Friend ReadOnly Property ServerInstance As String
            Get
                Return New SqlConnectionStringBuilder(m_connection.ConnectionString).DataSource
            End Get
        End Property

        ''' <summary>Opens the connection if needed; a failure to connect is a ConnectionException.</summary>
        Friend Function Connect() As SqlConnection
            If m_connection.State <> ConnectionState.Open Then
                Try
                    m_connection.Open()
                Catch ex As SqlException
                    Throw New ConnectionException("Failed to connect to server " & ServerInstance & ".", ex)
                End Try
            End If
            Return m_connection
        End Function

        Friend Function CreateCommand(text As String) As SqlCommand
            Dim cmd As SqlCommand = Connect().CreateCommand()
            cmd.CommandText = text
            cmd.CommandTimeout = StatementTimeout
            Return cmd
        End Function

        ''' <summary>Runs a script whose batches are separated by GO lines; returns the rows affected.</summary>
        Public Function ExecuteNonQuery(sqlCommand As String) As Integer
            Dim total As Integer = 0
            For Each batch As String In Regex.Split(sqlCommand, "^[ \t]*GO[ \t]*(?:--[^\r\n]*)?\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim().Length = 0 Then Continue For
                Using cmd As SqlCommand = CreateCommand(batch)
                    Dim n As Integer = cmd.ExecuteNonQuery()
                    If n > 0 Then total += n
                End Using
            Next
            Return total
        End Function
    End Class

    ''' <summary>Thrown when the connection to the server can't be made.</summary>
    Public Class ConnectionException
        Inherits Exception

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
