' Reads integration and screen settings from several SQL Server settings tables into DataSets, and
' adds, looks up and removes device license rows in device_manager. Each fixed-table reader opens
' the connection through the DBsetting it is given, fills a DataSet through a data adapter, shows
' a message box on failure and closes the connection in Finally. On failure the caller still
' receives a DataSet, which may lack the expected table. SelectCommand and InsertCommand are
' general helpers that the license methods run against mydbsettings. The license methods use
' SimpleAES for the device identifier and clsActivationValidator for the activation code.
Imports System.Data.SqlClient
Imports clsPDAActivation
Imports RAPI2
Imports Chronos.EStockCard.clsz

Partial Public Class Database

    ''' <summary>
    ''' Scratch query text for the fixed-table readers; each of them overwrites it before use.
    ''' </summary>
    Private sql As String

    Public Function GetINSettings(ByRef dbset As DBsetting) As DataSet

        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter

        Try
            ' The aliases rename the integration columns to the
            ' label_name/in_pda/field_name/field_group names that sett_info already uses, so
            ' callers can read either kind of result the same way.
            sql = "SELECT control_name AS label_name, active AS in_pda, map_fld AS field_name, control_type AS field_group FROM sett_so_integ WHERE active = 1 ORDER BY control_name"
            dbset.OpenDB()

            adp.SelectCommand = New SqlClient.SqlCommand
            adp.SelectCommand.Connection = dbset.DBConnection
            adp.SelectCommand.CommandType = CommandType.Text
            adp.SelectCommand.CommandText = sql

            ' Callers find the rows under the table name "Settings", not under the source table's
            ' name.
            adp.Fill(ds, "Settings")

        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller gets the DataSet anyway.
            MsgBox("Error in retrieving settings: " & ex.Message)
        Finally
            ' Runs on both success and error, so the connection never stays open after the call.
            dbset.CloseDB()
        End Try

        Return ds
    End Function

    Public Function GetOUTSettings(ByRef dbset As DBsetting) As DataSet

        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter

        Try
            ' Same shape as GetINSettings; only the source table differs.
            sql = "SELECT control_name AS label_name, active AS in_pda, map_fld AS field_name, control_type AS field_group FROM sett_so_integ_out WHERE active = 1 ORDER BY control_name"
            dbset.OpenDB()

            adp.SelectCommand = New SqlClient.SqlCommand
            adp.SelectCommand.Connection = dbset.DBConnection
            adp.SelectCommand.CommandType = CommandType.Text
            adp.SelectCommand.CommandText = sql

            adp.Fill(ds, "Settings")

        Catch ex As Exception
            MsgBox("Error in retrieving settings: " & ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return ds
    End Function

    Public Function GetStockInfoSetting(ByRef dbset As DBsetting) As DataSet

        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter

        Try
            ' sett_info already uses these column names, so no aliases are needed, and it adds a
            ' type column. The filter is on in_pda rather than active.
            sql = "SELECT label_name, in_pda, field_name, field_group, type FROM sett_info WHERE in_pda = 1  ORDER BY label_name"
            dbset.OpenDB()

            adp.SelectCommand = New SqlClient.SqlCommand
            adp.SelectCommand.Connection = dbset.DBConnection
            adp.SelectCommand.CommandType = CommandType.Text
            adp.SelectCommand.CommandText = sql

            ' Unlike the integration readers, the result table is named "sett_info".
            adp.Fill(ds, "sett_info")


        Catch ex As Exception
            MsgBox("Error in retrieving settings: " & ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return ds
    End Function


    Public Function GetStockTransferSetting(ByRef dbset As DBsetting) As DataSet

        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter

        Try
            sql = "SELECT control_name AS label_name, active AS in_pda, map_fld AS field_name, control_type AS field_group FROM sett_stock_transfer WHERE active = 1 ORDER BY control_name"
            dbset.OpenDB()

            adp.SelectCommand = New SqlClient.SqlCommand
            adp.SelectCommand.Connection = dbset.DBConnection
            adp.SelectCommand.CommandType = CommandType.Text
            adp.SelectCommand.CommandText = sql

            adp.Fill(ds, "Settings")


        Catch ex As Exception
            MsgBox("Error in retrieving settings: " & ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return ds
    End Function

    Public Function GetCycleCountSetting(ByRef dbset As DBsetting) As DataSet

        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter

        Try
            ' This query has no ORDER BY, so the row order is whatever the server returns, unlike
            ' the other readers.
            sql = "SELECT control_name AS label_name, active AS in_pda, map_fld AS field_name, control_type AS field_group FROM sett_cycle_count WHERE active = 1 "
            dbset.OpenDB()

            adp.SelectCommand = New SqlClient.SqlCommand
            adp.SelectCommand.Connection = dbset.DBConnection
            adp.SelectCommand.CommandType = CommandType.Text
            adp.SelectCommand.CommandText = sql

            adp.Fill(ds, "Settings")


        Catch ex As Exception
            MsgBox("Error in retrieving settings: " & ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Works for any table that has label_name, in_pda, field_name and field_group columns. The
    ''' tablename argument is both the FROM target and the DataSet table name, so callers look up
    ''' the result under the name they passed.
    ''' </summary>
    Public Function GetMarkedSetting(ByRef dbset As DBsetting, tablename As String) As DataSet

        Dim ds As New DataSet
        Dim adp As New SqlClient.SqlDataAdapter

        Try
            Dim str As String = "SELECT label_name, in_pda, field_name, field_group FROM " & tablename & " WHERE in_pda = 1  ORDER BY label_name"
            dbset.OpenDB()

            adp.SelectCommand = New SqlClient.SqlCommand
            adp.SelectCommand.Connection = dbset.DBConnection
            adp.SelectCommand.CommandType = CommandType.Text
            adp.SelectCommand.CommandText = str

            adp.Fill(ds, tablename)


        Catch ex As Exception
            MsgBox("Error in retrieving settings: " & ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return ds
    End Function

    Public Function GetDeviceManager() As DataSet
        ' SelectCommand returns Nothing on failure, and the guard below lets that Nothing pass
        ' through to the caller.
        Dim ds As DataSet = SelectCommand(mydbsettings, "select * from device_manager")
        Dim ca As New SimpleAES
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each row As DataRow In ds.Tables(0).Rows
                ' Replaces each stored enckey with its decrypted text in the DataSet only; nothing
                ' is written back to the database.
                row("enckey") = ca.Decrypt(row("enckey").ToString)
            Next
        End If
        Return ds
    End Function

    Public Function GetDeviceManager(encMac As String) As DataSet
        ' Expects device_id as it is stored, so callers pass the already encrypted identifier.
        ' Apostrophes are doubled so the value stays inside its quoted literal. Here enckey is
        ' returned as stored, not decrypted.
        Dim ds As DataSet = SelectCommand(mydbsettings, "select * from device_manager where device_id='" & Replace(encMac, "'", "''") & "' ")
        Return ds
    End Function

    Public Function DeactivatePDALicense(encMac As String) As Boolean
        Dim ca As New SimpleAES
        ' The plain identifier is encrypted so it can be compared for equality with the stored
        ' device_id.
        Dim encMacAddress As String = ca.Encrypt(encMac)
        Dim ds As DataSet = GetDeviceManager(encMacAddress)
        Dim act As New clsActivationValidator
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            ' The stored enckey is passed to the validator as stored, with the plain identifier,
            ' before any row is removed.
            If act.CodeValidator(ds.Tables(0).Rows(0)("enckey").ToString, encMac) Then
                ' Only the first matching row is deleted, chosen by its id.
                Dim yt As String = "delete from device_manager where id = " & ds.Tables(0).Rows(0)("id").ToString() & ""
                ' Only a result of -1 counts as failure. If this test fails, control reaches End
                ' Function and the function returns False, the default Boolean.
                If CInt(InsertCommand(mydbsettings, yt)) <> -1 Then
                    Return True
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Function ActivatePDALicense(strActivationCode As String, deviceid As String) As Boolean
        Dim av As New clsActivationValidator
        Dim ca As New SimpleAES
        ' CodeValidator must succeed before the validator's properties read below hold values for
        ' this code and device.
        If Not av.CodeValidator(strActivationCode, deviceid) Then
            Return False
        End If
        ' Each value is put in single quotes with any apostrophes doubled.
        Dim str As String = "INSERT INTO device_manager " & _
        "(enckey, year_reg, month_reg, day_reg, year_exp, month_exp, day_exp, plain_enckey, plain_regdate, plain_expdate, device_id) " & _
        "VALUES " & _
        "('" & Replace(av.ERegYear, "'", "''") & "', '" & Replace(av.ERegMonth, "'", "''") & "', '" & Replace(av.ERegDays, "'", "''") & "', '" & Replace(av.EExpYear, "'", "''") & "', " & _
        "'" & Replace(av.EExpMonth, "'", "''") & "', '" & Replace(av.EExpDays, "'", "''") & "', '" & Replace(av.ActivationCode, "'", "''") & "', '" & Replace(av.plainRegDate, "'", "''") & "', '" & Replace(av.plainExpDate, "'", "''") & "', " & _
        "'" & Replace(av.DeviceID, "'", "''") & "')"
        If CInt(InsertCommand(mydbsettings, str)) <> -1 Then
            Return True
        End If
        Return False
    End Function

    Public Function GetLicenseTable(ByRef dbset As DBsetting) As DataSet
        Dim ds As New DataSet
        Dim s As String = "select * from license"
        ' Returns every license row, or Nothing if the query fails.
        Return SelectCommand(dbset, s)
    End Function

    ''' <summary>
    ''' Runs any SELECT text and returns every result set. Fill with no table name names them
    ''' "Table", "Table1" and so on. Passing OpenConnection False reuses a connection that is
    ''' already open. Finally closes the connection in either case, so the caller's connection is
    ''' closed when this returns.
    ''' </summary>
    Public Function SelectCommand(ByRef dbset As DBsetting, sqlstring As String, Optional OpenConnection As Boolean = True) As DataSet
        Dim ds As New DataSet
        Try
            If OpenConnection Then dbset.OpenDB()
            Using adp As New SqlClient.SqlDataAdapter

                adp.SelectCommand = New SqlClient.SqlCommand
                adp.SelectCommand.Connection = dbset.DBConnection
                adp.SelectCommand.CommandType = CommandType.Text
                adp.SelectCommand.CommandText = sqlstring

                adp.Fill(ds)
                adp.Dispose()
            End Using
        Catch ex As Exception
            ' Any error is swallowed. Finally still runs before Nothing reaches the caller.
            Return Nothing
        Finally
            dbset.CloseDB()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows and gives back its affected-row count as an Object,
    ''' which callers convert with CInt. Unlike SelectCommand, it closes the connection only if it
    ''' opened it.
    ''' </summary>
    Public Function InsertCommand(ByRef dbset As DBsetting, sqlstring As String, Optional OpenConnection As Boolean = True) As Object
        Dim i As New Integer
        ' Presetting the implicit return value to 0 means an exception swallowed below makes the
        ' function return 0. For example, a failing INSERT yields 0, not -1.
        InsertCommand = i
        Try
            If OpenConnection Then dbset.OpenDB()
            Using comm As New SqlClient.SqlCommand
                comm.Connection = dbset.DBConnection
                comm.CommandType = CommandType.Text
                comm.CommandText = sqlstring
                InsertCommand = comm.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
    End Function
End Class
