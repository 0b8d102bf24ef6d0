''' <summary>
''' Runs a one-off database command for a sequence type and company, and reports whether it ran. The
''' constructor stores the shared DBsetting, the type and the company ID. IsCustomSequenceCreated
''' opens the connection, executes the command only for the matched type, and closes the connection
''' on every path after opening it.
''' </summary>
Public Class clsCreateCustomSequece
    Private dbSetting As DBsetting
    Private strSequenceType As String
    Private intCompanyID As Integer

    Public Sub New(ByRef dbSetting As DBsetting, ByVal SequenceType As String, ByVal CompanyId As Integer)
        Me.dbSetting = dbSetting
        strSequenceType = SequenceType
        intCompanyID = CompanyId
    End Sub

    Public Function IsCustomSequenceCreated() As Boolean
        IsCustomSequenceCreated = True
        ' Any type that matches no case skips the database and returns True.
        Select Case strSequenceType.ToUpper
            Case ""
                Me.dbSetting.OpenDB()
                Dim intRecAffected As Integer
                Try
                    Using SQLCmd As New SqlClient.SqlCommand
                        SQLCmd.Connection = Me.dbSetting.DBConnection
                        SQLCmd.CommandText = "" & strSequenceType.ToUpper & "" & intCompanyID & "" & intCompanyID & ""
                        intRecAffected = SQLCmd.ExecuteNonQuery
                    End Using
                Catch
                    Me.dbSetting.CloseDB()
                    Throw
                End Try
                ' ExecuteNonQuery returns -1 when the command reports no affected-row count, and
                ' that counts here as failure.
                If intRecAffected < 0 Then
                    'Create Fail
                    Me.dbSetting.CloseDB()
                    Return False
                Else
                    'Create Success
                End If
                Me.dbSetting.CloseDB()
        End Select
    End Function
End Class
