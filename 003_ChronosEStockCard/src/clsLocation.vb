' Queues location, fixed-location and location-map changes in memory and writes them to SQL Server
' as batched SQL text, inside an explicit Begin/Commit Tran sent as text on the connection held by
' DBSetting. Callers fill the queues through the Add methods, then call InsertLocationMap or
' InsertLocation. Each of those opens the connection, runs its batches and closes the connection
' on every return path, including the Catch blocks that roll back any open transaction and
' rethrow. InsertLocation calls the serial-number recalculation on its own open connection with
' OpenConnection False, so the helper runs inside the pending transaction. Most batches treat an
' ExecuteNonQuery result of -1 as failure and roll back.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Text

Public Class clsLocation
    ''' <summary>
    ''' One queued location change. strType picks the batch it joins in InsertLocation: insert,
    ''' update or fixed-row delete. strOldLctCode finds the existing rows for updates and deletes.
    ''' bLocationCodeChanged makes an update also rewrite the code in the map and fixed tables.
    ''' </summary>
    Public Structure LocationTable
        Dim strLctCode As String
        Dim strLctDesc As String
        Dim strLctType As String
        Dim intLocationID As Integer
        Dim strArea As String
        Dim intlctItemLimit As String
        Dim strRackName As String
        Dim strRackLevelName As String
        Dim strRackPosName As String
        Dim intPostLevel As Integer
        Dim intPostCol As Integer
        Dim intStatus As Integer
        Dim strType As DataSetOperation
        Dim strOldLctCode As String
        Dim bLocationCodeChanged As Boolean
        Dim SerialNoLimit As Integer
        Dim LocColor As Integer
    End Structure

    ''' <summary>
    ''' One queued fixed-location record. InsertLocation's second loop sorts it into a delete batch
    ''' or an add batch according to strType.
    ''' </summary>
    Public Structure LocationFixedTable
        Dim strLocationCode As String
        Dim strOldLocationCode As String
        Dim strItemCode As String
        Dim intStatus As Integer
        Dim intCompanyID As Integer
        Dim strType As DataSetOperation
    End Structure

    ''' <summary>
    ''' One row for tbllocationmap. Its four fields map in order to the four columns listed in
    ''' InsertLocationMap.
    ''' </summary>
    Public Structure LocationMapTable
        Dim lngdrawingId As Long
        Dim intCompanyID As Integer
        Dim intSeq As Integer
        Dim StrDrawName As String
    End Structure

    ''' <summary>
    ''' Supplies OpenDB, CloseDB and DBConnection. Every command in this class runs on that single
    ''' connection, which is why the text-based transaction covers all statements sent between Begin
    ''' and Commit.
    ''' </summary>
    Private DBSetting As DBSetting
    ''' <summary>
    ''' Pending map rows. Only InsertLocationMap drains this list, and no property exposes it.
    ''' </summary>
    Private mLocationMapArray As ArrayList
    Private mAddLocationArray As ArrayList
    Private mLocationFixedArray As ArrayList

    Public Sub New(ByRef dbSetting As DBSetting)
        Me.DBSetting = dbSetting
        ' The three queues exist only when this constructor runs.
        mLocationMapArray = New ArrayList
        mAddLocationArray = New ArrayList
        mLocationFixedArray = New ArrayList
    End Sub

    ''' <summary>
    ''' Leaves DBSetting and all three queues as Nothing. The Add and Insert methods therefore need
    ''' an instance built with the other constructor.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Returns the queue itself, not a copy. Adding to it or clearing it through this property
    ''' changes what InsertLocation writes and recalculates.
    ''' </summary>
    Public ReadOnly Property AddLocationArray() As ArrayList
        Get
            Return mAddLocationArray
        End Get
    End Property

    ''' <summary>
    ''' Returns the live fixed-location queue that InsertLocation's second loop reads and clears on
    ''' success.
    ''' </summary>
    Public ReadOnly Property AddLocationFixedArray() As ArrayList
        Get
            Return mLocationFixedArray
        End Get
    End Property

    Public Sub addlocationfixed(ByVal newRecord As LocationFixedTable)
        ' The structure is a value type, so a boxed copy is queued. Later changes to the caller's
        ' variable do not reach the queued record.
        mLocationFixedArray.Add(newRecord)
    End Sub

    Public Sub AddLocationMap(ByVal newRecord As LocationMapTable)
        mLocationMapArray.Add(newRecord)
    End Sub

    Public Sub AddLocation(ByVal newRecord As LocationTable)
        mAddLocationArray.Add(newRecord)
    End Sub

    ''' <summary>
    ''' Turns every queued map row into one multi-row INSERT and runs it in a single transaction. An
    ''' empty queue returns the success text without touching any table.
    ''' </summary>
    Public Function InsertLocationMap() As String
        Dim LocationMapTableInfo As LocationMapTable
        DBSetting.OpenDB()
        'INSERT Location Map INTO DATABASE
        Dim strImportLocationMap As StringBuilder
        If mLocationMapArray.Count > 0 Then
            strImportLocationMap = New StringBuilder()
            strImportLocationMap.Append("insert into tbllocationmap(lngdrawingID, intComID,intSeq,strDrawName) values ")

            ' Each record adds "(id,company,seq,name)," to the statement. Two records give
            ' "...values (1,2,3,'A'),(4,5,6,'B'),".
            For ICount As Integer = 0 To mLocationMapArray.Count - 1
                LocationMapTableInfo = CType(mLocationMapArray.Item(ICount), LocationMapTable)
                strImportLocationMap.Append("(")
                strImportLocationMap.Append(LocationMapTableInfo.lngdrawingId)
                strImportLocationMap.Append(",")
                strImportLocationMap.Append(LocationMapTableInfo.intCompanyID)
                strImportLocationMap.Append(",")
                strImportLocationMap.Append(LocationMapTableInfo.intSeq)
                strImportLocationMap.Append(",")
                strImportLocationMap.Append(QuotedStr(LocationMapTableInfo.StrDrawName))
                strImportLocationMap.Append("),")
            Next
            ' Drops the trailing comma left by the last record. This only runs when at least one
            ' record was appended, so it never cuts into the INSERT prefix.
            strImportLocationMap.Length -= 1

            ' The queue is emptied before the statement runs. If the insert fails, the caller must
            ' add the rows again before retrying.
            mLocationMapArray.Clear()
            If strImportLocationMap.ToString.Trim <> String.Empty Then
                Dim cmdImportLocation As New SqlCommand
                Try
                cmdImportLocation.CommandType = CommandType.Text
                cmdImportLocation.Connection = DBSetting.DBConnection
                ' The transaction is opened with T-SQL text rather than a SqlTransaction object,
                ' so the Commit or Rollback must go through the same connection.
                cmdImportLocation.CommandText = "Begin Tran"
                cmdImportLocation.ExecuteNonQuery()
                cmdImportLocation.CommandText = strImportLocationMap.ToString
                Dim tempRow As Integer = cmdImportLocation.ExecuteNonQuery

                ' A result of -1 is taken as a failed insert. The transaction is rolled back, the
                ' connection closed and an error message returned instead of an exception raised.
                If tempRow = -1 Then
                    cmdImportLocation.CommandText = "Rollback Tran"
                    cmdImportLocation.ExecuteNonQuery()
                    DBSetting.CloseDB()
                    Return "Insert Location Map Errors."
                Else
                    cmdImportLocation.CommandText = "Commit Tran"
                    cmdImportLocation.ExecuteNonQuery()
                    DBSetting.CloseDB()
                    Return "Successful Insert Location Map."
                End If
                Catch
                    Try
                        cmdImportLocation.CommandText = "If @@TRANCOUNT > 0 Rollback Tran"
                        cmdImportLocation.ExecuteNonQuery()
                    Finally
                        DBSetting.CloseDB()
                    End Try
                    Throw
                Finally
                    ' Runs on every exit from the Try, including the Returns above it, so the
                    ' command is always disposed.
                    cmdImportLocation.Dispose()
                End Try
            End If
        End If

        ' Reached only when the queue was empty on entry.
        DBSetting.CloseDB()
        Return "Successful Insert Location Map."
    End Function

    ''' <summary>
    ''' Runs the recalculation procedure for one location. When OpenConnection is False, the caller
    ''' owns the connection: it is neither opened nor closed here, which lets InsertLocation call
    ''' this inside its open transaction. The result is False only when the call throws. In that
    ''' case the message is shown in a box and not rethrown.
    ''' </summary>
    Public Function RecalculateBalSerialNo(ByRef conn As SqlConnection, ByVal locationCode As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim bsave As Boolean = False
        Try
            ' The connection is opened only when the caller asked for it and it is not already
            ' open.
            If OpenConnection AndAlso conn.State <> ConnectionState.Open Then conn.Open()
            Dim cmdLocation As New SqlCommand
            cmdLocation.CommandTimeout = PDAEstockCard.SqlQueryTimeOut
            cmdLocation.Connection = conn
            cmdLocation.CommandText = "execute spu_ec_recalculate_bal_sn " & QuotedStr(locationCode) & ""
            Dim i As Integer = cmdLocation.ExecuteNonQuery

            If i = -1 Then
                bsave = False
            End If
            bsave = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The connection is closed only when this method was allowed to manage it, even after
            ' a caught error.
            If OpenConnection Then conn.Close()
        End Try

        Return bsave
    End Function

    ''' <summary>
    ''' Returns False when the location holds no serial numbers or when a query throws; errors are
    ''' shown in a box, not rethrown. The second query's scalar decides the result otherwise.
    ''' Connection handling follows the same OpenConnection rule as RecalculateBalSerialNo.
    ''' </summary>
    Public Function IsNewLimitOverCurrentStoreSerialNo(ByRef conn As SqlConnection, ByVal LocationCode As String, ByVal CurrentLimit As Integer, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim bCheck As Boolean = False
        Try
            If OpenConnection AndAlso conn.State <> ConnectionState.Open Then conn.Open()
            Dim cmdLocation As New SqlCommand
            cmdLocation.CommandTimeout = PDAEstockCard.SqlQueryTimeOut
            cmdLocation.Connection = conn
            cmdLocation.CommandText = "select count(ID) from ec_serialno where spacecode = " & QuotedStr(LocationCode) & ""
            ' Under Option Strict Off the scalar count is converted to Integer implicitly.
            Dim i As Integer = cmdLocation.ExecuteScalar

            ' With no serial rows at the location, Exit Try skips the second query and goes
            ' straight to Finally, so the result stays False.
            If i = 0 Then
                bCheck = False
                Exit Try
            Else
                cmdLocation.CommandText = "" & CurrentLimit & "" & QuotedStr(LocationCode) & ""
                i = cmdLocation.ExecuteScalar
                ' A second scalar of zero makes the result True; any other value leaves it False.
                If i = 0 Then bCheck = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then conn.Close()
        End Try

        Return bCheck
    End Function

    ''' <summary>
    ''' Applies all queued location and fixed-location changes in one transaction, then recalculates
    ''' serial balances for every queued location and commits. Every early failure return rolls back
    ''' or closes first and leaves both queues untouched, because the queues are cleared only just
    ''' before the commit.
    ''' </summary>
    Public Function InsertLocation() As String
        Dim LocationTableInfo As LocationTable
        Dim LocationFixedTableInfo As LocationFixedTable
        DBSetting.OpenDB()
        'INSERT LOCATION INTO DATABASE
        Dim cmdImportLocation As New SqlCommand
        Try
        cmdImportLocation.Connection = DBSetting.DBConnection
        cmdImportLocation.CommandType = CommandType.Text
        cmdImportLocation.CommandTimeout = PDAEstockCard.SqlQueryTimeOut
        ' This procedure runs before Begin Tran, so the rollbacks later in this method do not undo
        ' its effects.
        cmdImportLocation.CommandText = "execute spu_reset_Location"
        cmdImportLocation.ExecuteNonQuery()
        cmdImportLocation.CommandText = "Begin Tran"
        cmdImportLocation.ExecuteNonQuery()

        Dim strImportLocationFixed As StringBuilder
        Dim strImportLocation As StringBuilder = New StringBuilder
        strImportLocationFixed = New StringBuilder
        Dim AlterStr As New StringBuilder
        Dim RollBackArr As New ArrayList
        ' Sorts each queued location into one of three batches by strType: fixed-row deletes,
        ' updates or inserts. The batches then run in that order below.
        For ICount As Integer = 0 To mAddLocationArray.Count - 1
            LocationTableInfo = CType(mAddLocationArray.Item(ICount), LocationTable)
            ' A deleted location only removes its fixed rows whose intStatus is 0, from both fixed
            ' tables, keyed by the old code. This batch does not delete the location row itself.
            If LocationTableInfo.strType = DataSetOperation.Delete Then
                'Add if status = 0 and location code
                strImportLocationFixed.Append("delete from nDownLoad_Location_Fixed where strLocationCode = ")
                strImportLocationFixed.Append(QuotedStr(LocationTableInfo.strOldLctCode))
                strImportLocationFixed.Append(" and intStatus = 0 ; delete from Location_Fixed where strLocationCode = ")
                strImportLocationFixed.Append(QuotedStr(LocationTableInfo.strOldLctCode))
                strImportLocationFixed.Append(" and intStatus = 0 ;")
            ElseIf LocationTableInfo.strType = DataSetOperation.Modified Then
                'Alter String begin edit PocketPC 
                AlterStr.Append("update nDownLoad_Location set strLocationCode = ")
                AlterStr.Append(QuotedStr(LocationTableInfo.strLctCode))
                AlterStr.Append(", strLocationDesc = ")
                AlterStr.Append(QuotedStr(LocationTableInfo.strLctDesc))
                AlterStr.Append(", strLocationType = ")
                AlterStr.Append(QuotedStr(LocationTableInfo.strLctType))
                AlterStr.Append(", SpaceLimit = ")
                AlterStr.Append(SqlNumber(LocationTableInfo.intlctItemLimit))
                ' intlctItemLimit is a String. A non-numeric value writes NULL to that column, but
                ' SpaceLimit above still receives it through SqlNumber as a quoted string.
                If Not IsNumeric(LocationTableInfo.intlctItemLimit) Then
                    AlterStr.Append(", intlctItemLimit=null")
                Else
                    AlterStr.Append(", intlctItemLimit= ")
                    AlterStr.Append(SqlNumber(LocationTableInfo.intlctItemLimit))
                End If

                AlterStr.Append(", SerialNoLimit = ")
                AlterStr.Append(LocationTableInfo.SerialNoLimit)
                AlterStr.Append(", strRackName = ")
                AlterStr.Append(QuotedStr(LocationTableInfo.strRackName))
                AlterStr.Append(", strArea =")
                AlterStr.Append(QuotedStr(LocationTableInfo.strArea))
                AlterStr.Append(", intPostLevel =")
                AlterStr.Append(LocationTableInfo.intPostLevel)
                AlterStr.Append(", intPostCol = ")
                AlterStr.Append(LocationTableInfo.intPostCol)
                AlterStr.Append(", strRackPosName = ")
                AlterStr.Append(QuotedStr(LocationTableInfo.strRackPosName))
                AlterStr.Append(", strRackLevelName = ")
                AlterStr.Append(QuotedStr(LocationTableInfo.strRackLevelName))
                AlterStr.Append(", LocColor =")
                AlterStr.Append(LocationTableInfo.LocColor)
                ' For an Integer field, Nothing means 0. An ID of 12 updates "where idLocation =
                ' 12", while an ID of 0 falls back to matching on the old location code.
                If LocationTableInfo.intLocationID <> Nothing Then
                    AlterStr.Append(" where idLocation =")
                    AlterStr.Append(LocationTableInfo.intLocationID)
                    AlterStr.Append("; ")
                Else
                    AlterStr.Append(" where strLocationCode = ")
                    AlterStr.Append(QuotedStr(LocationTableInfo.strOldLctCode))
                    AlterStr.Append("; ")
                End If

                ' A renamed location carries its new code into both map tables and both fixed
                ' tables, matching rows on the old code. This keeps those tables linked to the
                ' renamed location row.
                If LocationTableInfo.bLocationCodeChanged Then
                    AlterStr.Append("update nDownLoad_Location_map set strLocationCode = " & QuotedStr(LocationTableInfo.strLctCode) & " where strLocationCode = " & QuotedStr(LocationTableInfo.strOldLctCode) & ";")
                    AlterStr.Append("Update Location_Map set strLocationCode =" & QuotedStr(LocationTableInfo.strLctCode) & " where strLocationCode = " & QuotedStr(LocationTableInfo.strOldLctCode) & ";")
                    AlterStr.Append("update nDownLoad_Location_fixed set strLocationCode = " & QuotedStr(LocationTableInfo.strLctCode) & " where strLocationCode = " & QuotedStr(LocationTableInfo.strOldLctCode) & ";")
                    AlterStr.Append("Update Location_Fixed set strLocationCode =" & QuotedStr(LocationTableInfo.strLctCode) & " where strLocationCode = " & QuotedStr(LocationTableInfo.strOldLctCode) & ";")
                    AlterStr.Append("" & QuotedStr(LocationTableInfo.strLctCode) & "" & QuotedStr(LocationTableInfo.strOldLctCode) & "")
                End If

            ElseIf LocationTableInfo.strType = DataSetOperation.Added Then
                ' Each added location becomes its own INSERT with fourteen columns. The value
                ' order must match the column list above, for example intStatus before
                ' intlctItemLimit.
                strImportLocation.Append("insert into nDownLoad_Location (")
                strImportLocation.Append("strLocationCode,strLocationDesc,strLocationType,SpaceLimit,SerialNoLimit,strRackName,")
                strImportLocation.Append("intPostLevel,intPostCol,strRackPosName,strRackLevelName,intStatus,intlctItemLimit,strArea,LocColor) values(")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strLctCode))
                strImportLocation.Append(",")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strLctDesc))
                strImportLocation.Append(",")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strLctType))
                strImportLocation.Append(",")
                strImportLocation.Append(SqlNumber(LocationTableInfo.intlctItemLimit))
                strImportLocation.Append(",")
                strImportLocation.Append(LocationTableInfo.SerialNoLimit)
                strImportLocation.Append(",")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strRackName))
                strImportLocation.Append(",")
                strImportLocation.Append(LocationTableInfo.intPostLevel)
                strImportLocation.Append(",")
                strImportLocation.Append(LocationTableInfo.intPostCol)
                strImportLocation.Append(",")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strRackPosName))
                strImportLocation.Append(",")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strRackLevelName))
                strImportLocation.Append(",")
                strImportLocation.Append(LocationTableInfo.intStatus)
                ' Same rule as in the update: a non-numeric item limit is stored as NULL rather
                ' than passed to SqlNumber.
                If Not IsNumeric(LocationTableInfo.intlctItemLimit) Then
                    strImportLocation.Append(",NULL")
                Else
                    strImportLocation.Append(",")
                    strImportLocation.Append(SqlNumber(LocationTableInfo.intlctItemLimit))
                End If
                strImportLocation.Append(",")
                strImportLocation.Append(QuotedStr(LocationTableInfo.strArea))
                strImportLocation.Append(",")
                strImportLocation.Append(LocationTableInfo.LocColor)
                strImportLocation.Append(")")
            End If
        Next

        ' The fixed-row deletes run before the updates and inserts, inside the transaction opened
        ' above.
        If strImportLocationFixed.ToString.Trim <> String.Empty Then
            cmdImportLocation.CommandText = strImportLocationFixed.ToString
            Dim n As Integer = cmdImportLocation.ExecuteNonQuery
            If n = -1 Then
                cmdImportLocation.CommandText = "Rollback Tran"
                cmdImportLocation.ExecuteNonQuery()
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
                Return "Insert Location Errors."
            End If
        End If

        If AlterStr.ToString.Trim <> String.Empty Then
            cmdImportLocation.CommandText = AlterStr.ToString
            ' This 1200-second timeout stays on the command, so every later statement in this
            ' method uses it, not the configured timeout.
            cmdImportLocation.CommandTimeout = 1200
            Dim n As Integer = cmdImportLocation.ExecuteNonQuery
            If n = -1 Then
                cmdImportLocation.CommandText = "Rollback Tran"
                cmdImportLocation.ExecuteNonQuery()
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
                Return "Update Location Errors."
            End If
        End If

        ' The inserts run last, after any renames, within the same transaction.
        If strImportLocation.ToString.Trim <> String.Empty Then
            cmdImportLocation.CommandText = strImportLocation.ToString
            Dim n As Integer = cmdImportLocation.ExecuteNonQuery
            If n = -1 Then
                cmdImportLocation.CommandText = "Rollback Tran"
                cmdImportLocation.ExecuteNonQuery()
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
                Return "Insert Location Errors."
            End If
        End If

        ' A second pass over the fixed-location queue builds a delete batch and an add batch by
        ' strType. The first record is handled in its own branch, with a further split when it is
        ' the only record and a Delete.
        Dim strImportLocationFixedAdd As New StringBuilder
        strImportLocationFixed = New StringBuilder
        For ICount As Integer = 0 To mLocationFixedArray.Count - 1
            LocationFixedTableInfo = CType(mLocationFixedArray.Item(ICount), LocationFixedTable)
            If ICount = 0 Then
                If ICount = mLocationFixedArray.Count - 1 And LocationFixedTableInfo.strType = DataSetOperation.Delete Then
                    If LocationFixedTableInfo.strLocationCode = String.Empty Then
                        strImportLocationFixed.Append("" & LocationFixedTableInfo.intCompanyID & "")
                    Else
                        strImportLocationFixed.Append("" & QuotedStr(LocationFixedTableInfo.strLocationCode) & "")
                        strImportLocationFixed.Append("" & QuotedStr(LocationFixedTableInfo.strItemCode) & "" & LocationFixedTableInfo.intCompanyID & "")
                    End If
                ElseIf LocationFixedTableInfo.strType = DataSetOperation.Delete Then
                    strImportLocationFixed.Append("" & QuotedStr(LocationFixedTableInfo.strLocationCode) & "")
                    strImportLocationFixed.Append("" & QuotedStr(LocationFixedTableInfo.strItemCode) & "" & LocationFixedTableInfo.intCompanyID & "")
                ElseIf LocationFixedTableInfo.strType = DataSetOperation.Added Then
                    strImportLocationFixedAdd.Append("")
                    strImportLocationFixedAdd.Append(QuotedStr(LocationFixedTableInfo.strLocationCode))
                    strImportLocationFixedAdd.Append("")
                    strImportLocationFixedAdd.Append(QuotedStr(LocationFixedTableInfo.strItemCode))
                    strImportLocationFixedAdd.Append("")
                    strImportLocationFixedAdd.Append(LocationFixedTableInfo.intStatus)
                    strImportLocationFixedAdd.Append("")
                    strImportLocationFixedAdd.Append(LocationFixedTableInfo.intCompanyID)
                    strImportLocationFixedAdd.Append("" & LocationFixedTableInfo.intCompanyID & "")
                    strImportLocationFixedAdd.Append("" & QuotedStr(LocationFixedTableInfo.strItemCode) & "")
                    strImportLocationFixedAdd.Append(QuotedStr(LocationFixedTableInfo.strLocationCode) & "")
                End If
            ElseIf LocationFixedTableInfo.strType = DataSetOperation.Added Then
                strImportLocationFixedAdd.Append("")
                strImportLocationFixedAdd.Append(QuotedStr(LocationFixedTableInfo.strLocationCode))
                strImportLocationFixedAdd.Append("")
                strImportLocationFixedAdd.Append(QuotedStr(LocationFixedTableInfo.strItemCode))
                strImportLocationFixedAdd.Append("")
                strImportLocationFixedAdd.Append(LocationFixedTableInfo.intStatus)
                strImportLocationFixedAdd.Append("")
                strImportLocationFixedAdd.Append(LocationFixedTableInfo.intCompanyID)
                strImportLocationFixedAdd.Append("" & LocationFixedTableInfo.intCompanyID & "")
                strImportLocationFixedAdd.Append("" & QuotedStr(LocationFixedTableInfo.strItemCode) & "")
                strImportLocationFixedAdd.Append(QuotedStr(LocationFixedTableInfo.strLocationCode) & "")
            ElseIf LocationFixedTableInfo.strType = DataSetOperation.Delete Then
                strImportLocationFixed.Append("" & LocationFixedTableInfo.intCompanyID & "")
                strImportLocationFixed.Append("" & QuotedStr(LocationFixedTableInfo.strLocationCode) & "")
            End If
        Next

        If strImportLocationFixed.ToString.Trim <> String.Empty Then
            cmdImportLocation.CommandText = strImportLocationFixed.ToString
            Dim n As Integer = cmdImportLocation.ExecuteNonQuery
            If n = -1 Then
                cmdImportLocation.CommandText = ""
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
                Return ""
            End If
        End If

        If strImportLocationFixedAdd.ToString.Trim <> String.Empty Then
            cmdImportLocation.CommandText = strImportLocationFixedAdd.ToString
            Dim n As Integer = cmdImportLocation.ExecuteNonQuery
            If n = -1 Then
                cmdImportLocation.CommandText = ""
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
                Return ""
            End If
        End If

        'Tính toán serial đang bị tồn thông qua PDA
        For Each RecalcLocationInfo As LocationTable In mAddLocationArray
            ' The recalculation runs on the transaction's own connection with OpenConnection
            ' False, so it neither closes the connection nor escapes the pending transaction. It
            ' uses the new code of each queued location, added, modified or deleted alike. Any
            ' False result rolls back the whole synchronization.
            If Not RecalculateBalSerialNo(DBSetting.DBConnection, RecalcLocationInfo.strLctCode, False) Then
                cmdImportLocation.CommandText = "Rollback Tran"
                cmdImportLocation.ExecuteNonQuery()
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
                Return "An error occurred when recalculating balance of serial no."
            End If
        Next

        ' The queues are cleared only on the success path, so a failure return leaves the queued
        ' changes available for another attempt.
        mAddLocationArray.Clear()
        mLocationFixedArray.Clear()

        strImportLocationFixedAdd = Nothing
        strImportLocationFixed = Nothing
        AlterStr = Nothing
        strImportLocation = Nothing
        ' The commit is the last statement sent, after all batches and every recalculation have
        ' succeeded.
        cmdImportLocation.CommandText = "commit Tran"
        cmdImportLocation.ExecuteNonQuery()
        cmdImportLocation.Dispose()
        DBSetting.CloseDB()
        Return " Synchronize Location Successfully."
        Catch
            Try
                cmdImportLocation.CommandText = "If @@TRANCOUNT > 0 Rollback Tran"
                cmdImportLocation.ExecuteNonQuery()
            Finally
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
            End Try
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Sets the area on download-location rows matching both the location code and the rack name,
    ''' in its own transaction.
    ''' </summary>
    Public Sub UpdateAreaIntoDB(ByVal area As String, ByVal LctCode As String, ByVal strRackName As String)
        DBSetting.OpenDB()
        Dim cmdImportLocation As New SqlCommand
        cmdImportLocation.CommandType = CommandType.Text
        cmdImportLocation.Connection = DBSetting.DBConnection
        ' Begin Tran runs outside the Try. If it throws, the exception leaves the method with the
        ' connection still open and the command undisposed.
        cmdImportLocation.CommandText = "Begin tran"
        cmdImportLocation.ExecuteNonQuery()
        Try
        cmdImportLocation.CommandText = "Update nDownLoad_Location set strArea=" & QuotedStr(area) & " where strLocationCode=" & QuotedStr(LctCode) & "and strRackName=" & QuotedStr(strRackName) & ""
        Dim tempRow As Integer = cmdImportLocation.ExecuteNonQuery
        ' -1 rolls back and exits quietly. The caller gets no error signal from this path.
        If tempRow = -1 Then
            cmdImportLocation.CommandText = "Rollback Tran"
            cmdImportLocation.ExecuteNonQuery()
            cmdImportLocation.Dispose()
            DBSetting.CloseDB()
            Exit Sub
        End If
        cmdImportLocation.CommandText = "Commit Tran"
        cmdImportLocation.ExecuteNonQuery()
        Catch
            Try
                cmdImportLocation.CommandText = "If @@TRANCOUNT > 0 Rollback Tran"
                cmdImportLocation.ExecuteNonQuery()
            Finally
                cmdImportLocation.Dispose()
                DBSetting.CloseDB()
            End Try
            Throw
        End Try
        ' Reached only after a successful commit. The Catch path has already closed and disposed
        ' before rethrowing.
        DBSetting.CloseDB()
        cmdImportLocation.Dispose()
    End Sub

    ''' <summary>
    ''' Writes numbers in invariant culture using the round-trip "R" format. For example, "12" gives
    ''' 12 and "1.5" gives 1.5 whatever the machine's decimal separator. Non-numeric text is passed
    ''' through QuotedStr instead.
    ''' </summary>
    Private Function SqlNumber(ByVal value As String) As String
        If IsNumeric(value) Then
            Return CDbl(value).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return QuotedStr(value)
    End Function


    ''' <summary>Settings of the handheld (PDA) location queries.</summary>
    Private NotInheritable Class PDAEstockCard
        ''' <summary>
        ''' The global is read on every access, so a change to g_CommandTimeout applies to the next
        ''' command that uses this property.
        ''' </summary>
        Public Shared ReadOnly Property SqlQueryTimeOut As Integer
            Get
                Return g_CommandTimeout
            End Get
        End Property
    End Class
End Class
