' Runs a one-pass data migration from a source SQL Server database to a destination one, showing
' each step as a row in a DevExpress grid. On load the form builds the step list: two fixed
' upgrade steps, then one "straight" step per entry of m_HSMigrateTable. cmdMigrate_Click
' snapshots the list into m_MigrataTable and starts DoMigrate on a background thread. That thread
' calls MigrateStraightTable or an upgrade routine per row and reports back through
' UpdateRowStatus, which marshals to the UI thread. The Run flag and the m_threadpool counter are
' shared between the buttons and the worker so that Cancel can stop the loop between steps and
' wait for it to finish.
Imports Chronos.EStockCard.clsMigrationTools
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Threading
Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Maps a table name to its MigrateInfo; MigrateStraightTable looks entries up by name, and
    ''' each key becomes one "straight" row in CreateTableStyle.
    ''' </summary>
    Dim m_HSMigrateTable As Hashtable = Nothing
    ''' <summary>
    ''' Grid-bound step list; its idx column is the key UpdateRowStatus uses to find a row.
    ''' </summary>
    Dim m_dsTableList As New DataSet
    ''' <summary>
    ''' Cooperative stop flag, read by the worker only between steps, so a running table copy always
    ''' finishes first.
    ''' </summary>
    Dim Run As Boolean = True
    ''' <summary>
    ''' Snapshot of the step list that the worker iterates, kept apart from the grid-bound table.
    ''' </summary>
    Dim m_MigrataTable As New DataSet
    ''' <summary>
    ''' Number of started workers; DoMigrate resets it to 0 when it ends, which releases the wait in
    ''' cmdCancel_Click.
    ''' </summary>
    Dim m_threadpool As Integer = 0
    ''' <summary>
    ''' Copies one table through two staging tables, TableName_temp and TableName_backup, on the
    ''' destination and returns True with a row-count message, or False with the error text in Msg.
    ''' </summary>
    Public Function MigrateStraightTable(ByVal TableName As String, ByRef Msg As String) As Boolean
        Dim bulkCopy As SqlBulkCopy = Nothing
        Try
            g_SourceDbSetting.OpenDB()
            g_DestDbsetting.OpenDB()
            Dim mySqlAdapter As SqlDataAdapter
            Dim mysqlcmd As New SqlCommand
            Dim dsTempTable As DataSet
            Dim idx As Integer
            Dim MigrateInfo As MigrateInfo = m_HSMigrateTable(TableName)
            mysqlcmd.Connection = g_DestDbsetting.DBConnection
            ' Staging setup runs in one explicit transaction on the destination connection, so
            ' both staging tables are created or emptied together.
            mysqlcmd.CommandText = "BEGIN TRANSACTION;"
            mysqlcmd.CommandTimeout = 3600
            mysqlcmd.ExecuteNonQuery()
            If Not IsTableExists(g_DestDbsetting, TableName & "_backup", False) Then
                'create temp table.
                mysqlcmd.CommandText = "Select * into " & TableName & "_backup from " & TableName & " where 1=2;"
                mysqlcmd.ExecuteNonQuery()
            Else
                mysqlcmd.CommandText = "truncate table " & TableName & "_backup"
                mysqlcmd.ExecuteNonQuery()
            End If
            'create temp table to put the interim data.
            If Not IsTableExists(g_DestDbsetting, TableName & "_temp", False) Then
                'create temp table.
                mysqlcmd.CommandText = "Select * into " & TableName & "_temp from " & TableName & " where 1=2;"
                mysqlcmd.ExecuteNonQuery()
            Else
                mysqlcmd.CommandText = "truncate table " & TableName & "_temp"
                mysqlcmd.ExecuteNonQuery()
            End If
            mysqlcmd.CommandText = "COMMIT TRANSACTION;"
            mysqlcmd.ExecuteNonQuery()

            dsTempTable = New DataSet
            mySqlAdapter = New SqlDataAdapter
            mysqlcmd.Connection = g_SourceDbSetting.DBConnection
            mySqlAdapter.SelectCommand = mysqlcmd
            mysqlcmd.CommandText = "SELECT * FROM " & TableName & " ;"
            ' The whole source table is loaded into memory before anything is written.
            mySqlAdapter.Fill(dsTempTable, "temp_backup")

            'delete all without foreign key.
            If MigrateInfo.RemoveFirst Then
                ' Dependent tables are emptied before the target, so rows that refer to it are
                ' gone before its own rows are deleted.
                If Not MigrateInfo.RemoveDependTable Is Nothing AndAlso MigrateInfo.RemoveDependTable.Length > 0 Then
                    For Each tbl As String In MigrateInfo.RemoveDependTable
                        mysqlcmd.Connection = g_DestDbsetting.DBConnection
                        mysqlcmd.CommandText = "DELETE " & tbl
                        mysqlcmd.ExecuteNonQuery()
                    Next
                End If
                'delete table.
                mysqlcmd.Connection = g_DestDbsetting.DBConnection
                mysqlcmd.CommandText = "DELETE " & TableName
                mysqlcmd.ExecuteNonQuery()
            End If
            ' With an empty source nothing is copied and the call still succeeds, even though
            ' RemoveFirst may already have emptied the target.
            If dsTempTable.Tables("temp_backup").Rows.Count > 0 Then
                ' KeepIdentity keeps the source identity values; the bulk copy opens its own
                ' connection from the connection string rather than using the command's
                ' connection.
                bulkCopy = New SqlBulkCopy(g_DestDbsetting.DBConnectionString, SqlBulkCopyOptions.KeepIdentity)
                bulkCopy.DestinationTableName = TableName & "_temp"
                bulkCopy.BulkCopyTimeout = 3600
                bulkCopy.BatchSize = 5000
                ' The source rows go first into _temp so that duplicates can be filtered by SQL
                ' before touching the target.
                Try
                    bulkCopy.WriteToServer(dsTempTable.Tables(0))
                Catch ex As SqlException
                    mysqlcmd.Connection = g_DestDbsetting.DBConnection
                    mysqlcmd.CommandText = "TRUNCATE table " & TableName & "_temp"
                    mysqlcmd.ExecuteNonQuery()
                    Msg = ex.Message
                    Return False
                End Try

                mysqlcmd.Connection = g_DestDbsetting.DBConnection
                Dim strPrimkey As String = String.Empty
                Dim strPrimkeyV2 As String = String.Empty
                If Not MigrateInfo.PrimaryKeys Is Nothing Then
                    For idx = 0 To MigrateInfo.PrimaryKeys.Length - 1
                        If idx <> 0 Then
                            strPrimkey = strPrimkey & " and "
                            strPrimkeyV2 = strPrimkeyV2 & ","
                        End If

                        ' For keys {a, b} on table t this builds " t_temp.a=t.a and
                        ' t_temp.b=t.b", a join condition between staging and target rows.
                        strPrimkey = strPrimkey & " " & TableName & "_temp." & MigrateInfo.PrimaryKeys(idx).ToString & "=" & TableName & "." & MigrateInfo.PrimaryKeys(idx).ToString

                        strPrimkeyV2 = strPrimkeyV2 & " " & TableName & "_temp." & MigrateInfo.PrimaryKeys(idx).ToString
                    Next
                End If

                'this is to do remove the duplicate item and leave the last record on the source item.
                If MigrateInfo.RemoveDuplicateKeyOnBackupTable Then
                    ' A composite key needs the join-style delete with the built predicate; a
                    ' single key can use a simple IN subquery. Both drop staging rows whose key is
                    ' already in the target, so existing target rows win.
                    If MigrateInfo.PrimaryKeys.Length > 1 Then
                        mysqlcmd.CommandText = "DELETE " & TableName & "_temp FROM " & TableName & "_temp, " & TableName & " where " & strPrimkey
                        mysqlcmd.ExecuteNonQuery()
                    Else
                        mysqlcmd.CommandText = "DELETE " & TableName & "_temp where " & TableName & "_temp." & MigrateInfo.PrimaryKeys(0).ToString & " IN " & "(select " & MigrateInfo.PrimaryKeys(0).ToString & " from " & TableName & ");"
                        mysqlcmd.ExecuteNonQuery()
                    End If

                End If


                ' With keys, only staging rows whose key is absent from the target are kept;
                ' without keys, EXCEPT compares every column, so a row is skipped only when an
                ' identical row already exists.
                If strPrimkey.Trim <> String.Empty Then
                    mysqlcmd.CommandText = "SELECT * FROM " & TableName & "_temp where (not exists (select * from " & TableName & " where " & strPrimkey & "))"
                Else
                    mysqlcmd.CommandText = "SELECT * FROM " & TableName & "_temp except SELECT * from " & TableName
                End If

                'get the data to be updated in back up table.
                dsTempTable.Tables.Clear()
                ' After Tables.Clear the newly filled table is the only one, so Tables(0) here is
                ' TableName_backup.
                mySqlAdapter.Fill(dsTempTable, TableName & "_backup")
                If dsTempTable.Tables(0).Rows.Count > 0 Then
                    bulkCopy.DestinationTableName = TableName & "_backup"
                    Try
                        bulkCopy.WriteToServer(dsTempTable.Tables(TableName & "_backup"))
                    Catch ex As SqlException
                        mysqlcmd.Connection = g_DestDbsetting.DBConnection
                        mysqlcmd.CommandText = "TRUNCATE table " & TableName & "_temp" & ";" & "TRUNCATE table " & TableName & "_backup" & ";"
                        mysqlcmd.ExecuteNonQuery()
                        Msg = ex.Message
                        Return False
                    End Try
                    If MigrateInfo.IdentityOn Then
                        mysqlcmd.Connection = g_DestDbsetting.DBConnection
                        mysqlcmd.CommandText = "SET IDENTITY_INSERT " & TableName & " ON ;"
                        mysqlcmd.ExecuteNonQuery()
                    End If

                    ' The filtered rows are read back from _backup and only then bulk-copied into
                    ' the real table.
                    mysqlcmd.CommandText = "SELECT * FROM " & TableName & "_backup;"
                    dsTempTable.Tables.Clear()
                    mySqlAdapter.Fill(dsTempTable, TableName)
                    bulkCopy.DestinationTableName = TableName
                    Try
                        bulkCopy.WriteToServer(dsTempTable.Tables(TableName))
                    Catch ex As SqlException
                        mysqlcmd.Connection = g_DestDbsetting.DBConnection
                        mysqlcmd.CommandText = "TRUNCATE table " & TableName & "_temp" & ";" & "TRUNCATE table " & TableName & "_backup" & ";"

                        Msg = ex.Message
                        Return False
                    End Try

                    Try
                        If MigrateInfo.IdentityOn Then
                            mysqlcmd.CommandText = " SET IDENTITY_INSERT " & TableName & " OFF ;"
                            mysqlcmd.ExecuteNonQuery()
                        End If


                        ' Sets the sequences row named by UpdateSeq to the count of TargetSeq for
                        ' the stock table and to its maximum for every other table; any error here
                        ' is ignored and the migration still succeeds.
                        If Not MigrateInfo.Seq Is Nothing AndAlso MigrateInfo.Seq.TargetSeq.Trim <> String.Empty Then
                            If TableName = "stock" Then
                                mysqlcmd.CommandText = " Update sequences set sequence_id=(select COUNT(" & MigrateInfo.Seq.TargetSeq & ") from " & TableName & ") where seq='" & MigrateInfo.Seq.UpdateSeq & "' "
                                mysqlcmd.ExecuteNonQuery()
                            Else
                                mysqlcmd.CommandText = " Update sequences set sequence_id=(select MAX(" & MigrateInfo.Seq.TargetSeq & ") from " & TableName & ") where seq='" & MigrateInfo.Seq.UpdateSeq & "' "
                                mysqlcmd.ExecuteNonQuery()
                            End If


                        End If
                    Catch ex As Exception

                    End Try

                    ' When Limit is positive and smaller than the rows copied (the free edition's
                    ' cap, which its trim keeps), the message shows Limit instead. For example,
                    ' Limit 20 with 40 rows copied reports "Row imports 20".
                    If MigrateInfo.Limit > 0 AndAlso MigrateInfo.Limit < dsTempTable.Tables(TableName).Rows.Count Then
                        Msg = " Row imports " & MigrateInfo.Limit

                    Else
                        Msg = " Row imports " & dsTempTable.Tables(TableName).Rows.Count
                    End If

                Else
                    Msg = " Row imports 0 "
                End If

            Else

                Msg = " Row imports 0 "
            End If
            ' This is the only place the result becomes True; any exception caught below leaves
            ' the default False with the message in Msg.
            MigrateStraightTable = True
            mySqlAdapter.Dispose()
            mysqlcmd = Nothing
            dsTempTable.Dispose()
            dsTempTable = Nothing
        Catch ex As Exception
            Msg = ex.Message
        Finally
            If Not bulkCopy Is Nothing Then bulkCopy.Close()
            ' Finally also runs after the early Return False paths, so whichever staging tables
            ' exist are dropped and both connections are closed in every case.
            If IsTableExists(g_DestDbsetting, TableName & "_temp", True) Then
                ExecuteScalar(g_DestDbsetting, "drop table " & TableName & "_temp", True)
            End If
            If IsTableExists(g_DestDbsetting, TableName & "_backup", True) Then
                ExecuteScalar(g_DestDbsetting, "drop table " & TableName & "_backup", True)
            End If
            g_DestDbsetting.CloseDB()
            g_SourceDbSetting.CloseDB()
        End Try
    End Function
    ''' <summary>
    ''' CreateTableStyle enumerates m_HSMigrateTable, which starts as Nothing, so the table map must
    ''' be in place before that call.
    ''' </summary>
    Private Sub XtraFrmMigration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LookAndFeel.SkinName = g_strSkinName
        LookAndFeel.UseDefaultLookAndFeel = False

        ApplyDefaultSkinGridView(gvMigrateList, gcMigrateList, False, False)
        GetTableListWithKeyForV216To301()
        CreateTableStyle()
        If Not g_SourceDbSetting Is Nothing Then
            btnServerConnection.Text = g_SourceDbSetting.SQLServerName
        End If
        If Not g_DestDbsetting Is Nothing Then
            btnDestServerConnection.Text = g_DestDbsetting.SQLServerName
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the step list from scratch, binds it to the grid and clears every status, icon and
    ''' message.
    ''' </summary>
    Private Sub CreateTableStyle()
        m_dsTableList = Nothing
        m_dsTableList = New DataSet
        ' The columns are always added, because the DataSet is new on every call.
        m_dsTableList.Tables.Add("table_list")
        If Not m_dsTableList.Tables(0).Columns.Contains("tbl_name") Then
            m_dsTableList.Tables(0).Columns.Add("tbl_name")
        End If
        If Not m_dsTableList.Tables(0).Columns.Contains("tbl_name_real") Then
            m_dsTableList.Tables(0).Columns.Add("tbl_name_real")
        End If
        If Not m_dsTableList.Tables(0).Columns.Contains("idx") Then
            m_dsTableList.Tables(0).Columns.Add("idx", GetType(Integer))
        End If

        If Not m_dsTableList.Tables(0).Columns.Contains("picture") Then
            m_dsTableList.Tables(0).Columns.Add("picture", GetType(Image))
        End If
        If Not m_dsTableList.Tables(0).Columns.Contains("failed_message") Then
            m_dsTableList.Tables(0).Columns.Add("failed_message")
        End If
        If Not m_dsTableList.Tables(0).Columns.Contains("tbl_type") Then
            m_dsTableList.Tables(0).Columns.Add("tbl_type")
        End If
        If Not m_dsTableList.Tables(0).Columns.Contains("process_status") Then
            m_dsTableList.Tables(0).Columns.Add("process_status")
        End If
        Dim dv As DataViewManager = New DataViewManager(m_dsTableList)
        Dim dvSet As DataView = dv.CreateDataView(m_dsTableList.Tables(0))
        gcMigrateList.DataSource = dvSet
        Dim idx As Integer = 1
        Dim r As DataRow = m_dsTableList.Tables(0).NewRow
        r = m_dsTableList.Tables(0).NewRow
        ' The fixed steps take idx 1 and 2, and straight tables continue from 3, giving each row a
        ' unique idx for UpdateRowStatus.
        r("idx") = idx
        r("picture") = DBNull.Value
        r("tbl_name") = "A. Upgrade Current V2 Database Scheme."
        r("tbl_name_real") = "upg"
        r("tbl_type") = "upg"
        r("process_status") = String.Empty
        r("failed_message") = String.Empty
        idx += 1
        m_dsTableList.Tables(0).Rows.Add(r)
        r = m_dsTableList.Tables(0).NewRow
        r = m_dsTableList.Tables(0).NewRow
        r("idx") = idx
        r("picture") = DBNull.Value
        r("tbl_name") = "A. Touch up the pricing table to be migrated."
        r("tbl_name_real") = "upg-A"
        r("tbl_type") = "upg-A"
        r("process_status") = String.Empty
        r("failed_message") = String.Empty
        idx += 1
        m_dsTableList.Tables(0).Rows.Add(r)
        'Add straight table away
        Dim enumer As IDictionaryEnumerator = m_HSMigrateTable.GetEnumerator
        While enumer.MoveNext
            Dim tablename As String = enumer.Key.ToString
            r = m_dsTableList.Tables(0).NewRow
            r("idx") = idx
            r("picture") = DBNull.Value
            r("tbl_name") = StrConv(tablename, VbStrConv.ProperCase)
            r("tbl_name_real") = tablename
            r("tbl_type") = "straight"
            r("process_status") = String.Empty
            r("failed_message") = String.Empty
            m_dsTableList.Tables(0).Rows.Add(r)
            idx += 1
        End While
        Me.gvMigrateList.Columns("picture").Caption = ""
        Me.gvMigrateList.Columns("tbl_name").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
        Me.gvMigrateList.OptionsBehavior.Editable = False
        ' AcceptChanges marks every row Unchanged, so the RowState checks in cmdMigrate_Click and
        ' DoMigrate keep all of them.
        m_dsTableList.Tables(0).AcceptChanges()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Messages are pumped while waiting because the worker's Invoke calls block until the UI
        ' thread processes them; a plain sleep would stall both threads. The wait ends when
        ' DoMigrate sets m_threadpool to 0.
        Run = False
        While m_threadpool <> 0
            Application.DoEvents()
            Thread.Sleep(100)
        End While
        EnableButton()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Called from the worker thread, so it re-invokes itself on the UI thread before editing the
    ''' grid-bound table. "ok" shows the ok icon; any other status shows the cancel icon.
    ''' </summary>
    Private Sub UpdateRowStatus(ByVal RowID As Integer, ByVal ProcessStatus As String, ByVal FailedMessage As String)
        If Me.InvokeRequired Then
            Me.Invoke(New UpdateRowStatusDelegated(AddressOf UpdateRowStatus), RowID, ProcessStatus, FailedMessage)
        Else
            ' Rows are found by idx, not by position, because the grid is sorted by name.
            Dim dr As DataRow() = m_dsTableList.Tables(0).Select("idx=" & RowID & "")
            If dr.Length > 0 Then
                If ProcessStatus = "ok" Then
                    dr(0)("picture") = My.Resources.ok_16


                Else
                    dr(0)("picture") = My.Resources.cancel_16
                End If
                dr(0)("process_status") = ProcessStatus
                dr(0)("failed_message") = FailedMessage
            End If
        End If
    End Sub
    Private Sub DisableButton()
        If Me.InvokeRequired Then
            Me.Invoke(New InvokeDisableButton(AddressOf DisableButton))
        Else
            Me.cmdMigrate.Enabled = False
            Me.cmdCancel.Enabled = True
            Me.cmdSaveError.Enabled = False
            Me.Cursor = Cursors.WaitCursor
        End If
    End Sub
    Private Sub EnableButton()
        If Me.InvokeRequired Then
            Me.Invoke(New InvokeEnableButton(AddressOf EnableButton))
        Else
            Me.cmdMigrate.Enabled = True
            Me.cmdCancel.Enabled = True
            Me.cmdSaveError.Enabled = True
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' The While Run block runs at most once and serves as an exit point: a failure or a cancel
    ''' leaves it before the final steps, so blnSuccess stays False.
    ''' </summary>
    Private Sub DoMigrate()
        Dim blnSuccess As Boolean = False

        While Run

            For Each r As DataRow In m_MigrataTable.Tables(0).Rows

                If r.RowState <> DataRowState.Deleted Then

                    ' Cancel is honoured only here, between steps.
                    If Not Run Then
                        Exit While
                    End If
                    Dim register_fail As String = String.Empty

                    Select Case r("tbl_type").ToString
                        Case "straight"
                            ' A straight table missing from the destination is skipped without a
                            ' status update and does not stop the run.
                            If IsTableExists(g_DestDbsetting, r("tbl_name_real").ToString, True) Then
                                If MigrateStraightTable(r("tbl_name_real").ToString, register_fail) Then
                                    UpdateRowStatus(r("idx"), "ok", register_fail)
                                Else
                                    UpdateRowStatus(r("idx"), "not ok", register_fail)
                                    Exit While
                                End If

                            End If

                        Case "upg"
                            ' This step is reported as ok when UpgradeOldSchemeToV3Schema returns
                            ' False and as failed when it returns True; MigrateItemPricingTable
                            ' below is treated the same way.
                            If Not UpgradeOldSchemeToV3Schema() Then
                                UpdateRowStatus(r("idx"), "ok", "Old Scheme updated.")
                            Else
                                UpdateRowStatus(r("idx"), "not ok", "Failed to upgrade scheme, contact Chronos support and tell this problem.")
                                Exit While
                            End If
                        Case "upg-A"
                            If Not MigrateItemPricingTable() Then
                                UpdateRowStatus(r("idx"), "ok", "Pricing table updated.")
                            Else
                                UpdateRowStatus(r("idx"), "not ok", "Failed to upgrade Pricing scheme, contact Chronos support and tell this problem.")
                                Exit While
                            End If
                    End Select
                End If
            Next
            ' These steps run only after every listed row has passed, and the free-version data
            ' removal only when the form was opened with IsFreeVersion.
            UpgradeUserPrivileges()
            If g_IsFreeVersion Then
                RemoveDataIfIsFreeVersion()

            End If
            MigrateV2SalesData()
            blnSuccess = True
            Exit While
        End While
        EnableButton()
        If blnSuccess Then
            SetXtraMessage("Migrated data successfull, please log off and log in again, using the latest credential login information created.", False)

        Else
            SetXtraMessage("Migrated data failed, Check which table failed and copy the message and send it back to support@vendor.example.", True)

        End If
        ' Resetting the counter lets a waiting cmdCancel_Click continue and close the form.
        m_threadpool = 0
    End Sub
    Private Sub SetXtraMessage(ByVal Value As String, ByVal ErrorFlag As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New InvokeXtraMessage(AddressOf SetXtraMessage), Value, ErrorFlag)
        Else

            If ErrorFlag Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, Value, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, Value, "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns -1 after showing a message when either setting is Nothing or its LoginDB returns
    ''' Nothing, else 0. The source is checked first, so only the first failure is shown.
    ''' </summary>
    Private Function CheckConnection() As Integer
        Dim lret As Integer = 0
        Me.Cursor = Cursors.WaitCursor

        If Not g_SourceDbSetting Is Nothing Then
            If g_SourceDbSetting.LoginDB Is Nothing Then
                Me.Cursor = Cursors.Default

                XtraMessageBox.Show(LookAndFeel, "Source Connection failed, please check the connection property.", "Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1

            End If
        Else
            Me.Cursor = Cursors.Default

            XtraMessageBox.Show(LookAndFeel, "Source Connection failed, please check the connection property.", "Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1

        End If
        If Not g_DestDbsetting Is Nothing Then
            If g_DestDbsetting.LoginDB Is Nothing Then
                Me.Cursor = Cursors.Default

                XtraMessageBox.Show(LookAndFeel, "Destination Connection failed, please check the connection property.", "Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1

            End If
        Else
            Me.Cursor = Cursors.Default

            XtraMessageBox.Show(LookAndFeel, "Destination Connection failed, please check the connection property.", "Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1

        End If
        Me.Cursor = Cursors.Default

        Return lret
    End Function
    Private Sub cmdMigrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMigrate.Click
        If CheckConnection() < 0 Then
            Exit Sub

        End If
        ' A worker still counted is told to stop at its next step, and the grid list is rebuilt,
        ' which clears all shown statuses.
        If m_threadpool <> 0 Then
            Run = False
            CreateTableStyle()
        End If
        DisableButton()

        m_MigrataTable = Nothing
        m_MigrataTable = New DataSet
        ' Clone copies only the schema; rows are then imported in tbl_name order, so the worker
        ' runs the steps alphabetically by display name and iterates its own copy.
        m_MigrataTable = m_dsTableList.Clone
        Dim dr As DataRow() = m_dsTableList.Tables(0).Select("", "tbl_name asc")

        If dr.Length > 0 Then
            For Each r As DataRow In dr
                If r.RowState <> DataRowState.Deleted Then
                    ' ImportRow keeps the Unchanged state set by AcceptChanges, so the worker's
                    ' Deleted check passes for every imported row.
                    m_MigrataTable.Tables(0).ImportRow(r)

                End If
            Next
        End If
        Dim td As Thread = New Thread(AddressOf DoMigrate)
        ' A background thread does not keep the process alive if the form's application exits
        ' mid-migration.
        td.IsBackground = True
        td.Start()
        m_threadpool += 1
    End Sub


    ''' <summary>
    ''' Stores both connection settings, the free-version flag and the skin in globals that every
    ''' other method of the form reads.
    ''' </summary>
    Public Sub New(ByVal Sourcedbset As DBsetting, ByVal DestDbSet As DBsetting, ByVal IsFreeVersion As Boolean, ByVal SkinName As String)

        ' This call is required by the designer.
        InitializeComponent()
        g_SourceDbSetting = Sourcedbset.Copy
        g_DestDbsetting = DestDbSet.Copy
        g_IsFreeVersion = IsFreeVersion
        g_strSkinName = SkinName

    End Sub

    ''' <summary>
    ''' Writes the grid as a text log: the current time, then one line per row in grid display order
    ''' with name, status and message, saved as UTF-8 to a file the user picks.
    ''' </summary>
    Private Sub cmdSaveError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveError.Click
        If Me.gvMigrateList.RowCount > 0 Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim sb As New System.Text.StringBuilder
                For i As Integer = 0 To Me.gvMigrateList.RowCount - 1
                    If i <> 0 Then
                        sb.Append(ControlChars.CrLf)
                    Else
                        sb.Append(Now.ToString)
                        sb.Append(ControlChars.CrLf)
                    End If
                    sb.Append("table - " & Me.gvMigrateList.GetRowCellValue(i, "tbl_name").ToString & ", status - " & Me.gvMigrateList.GetRowCellValue(i, "process_status").ToString & ", message-" & Me.gvMigrateList.GetRowCellValue(i, "failed_message").ToString)
                Next


                ' When rows exist the timestamp line is always appended, so this check passes
                ' whenever it is reached.
                If sb.ToString.Trim <> String.Empty Then



                    Dim sv As New SaveFileDialog()
                    sv.FileName = "migrate_status_log"

                    Dim result As DialogResult = sv.ShowDialog()
                    If result = Windows.Forms.DialogResult.OK Then
                        'Open file
                        Dim fs As System.IO.FileStream = Nothing
                        Dim writeBinary As System.IO.StreamWriter = Nothing
                        Try
                            Dim filename As String = sv.FileName
                            fs = New System.IO.FileStream(filename, System.IO.FileMode.Create)
                            writeBinary = New System.IO.StreamWriter(fs, System.Text.Encoding.UTF8)
                            writeBinary.Write(sb.ToString)
                            writeBinary.Close()
                            fs.Close()
                            writeBinary = Nothing
                            fs = Nothing
                        Catch UnAuthExcept As UnauthorizedAccessException
                            MsgBox(UnAuthExcept.Message)
                        Catch ioExcept As IO.IOException

                            MsgBox(ioExcept.Message)
                        Finally
                            If Not writeBinary Is Nothing Then writeBinary.Dispose()
                            If Not fs Is Nothing Then fs.Dispose()
                        End Try
                    End If
                    sv.Dispose()

                End If

            Catch ex As Exception

            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub btnServerConnection_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnServerConnection.ButtonClick
        ' Sets the global instance name before the setup form opens, since that form is given the
        ' shared source settings.
        g_DBInstanceName = "LANSALOR"
        Dim xtraFrmSetLansaLor As New XtraFrmSetupforFirst(g_SourceDbSetting)
        xtraFrmSetLansaLor.LookAndFeel.SkinName = Me.LookAndFeel.SkinName
        xtraFrmSetLansaLor.LookAndFeel.UseDefaultLookAndFeel = False
        xtraFrmSetLansaLor.StartPosition = FormStartPosition.CenterScreen
        xtraFrmSetLansaLor.WindowState = FormWindowState.Normal
        xtraFrmSetLansaLor.ShowDialog()
        xtraFrmSetLansaLor.Dispose()
        xtraFrmSetLansaLor = Nothing
        ' After the dialog closes, the button shows the chosen server and LoginDB is called on the
        ' updated settings, which CheckConnection later tests again.
        Me.btnServerConnection.Text = g_SourceDbSetting.SQLServerName
        g_SourceDbSetting.LoginDB()

    End Sub
End Class
