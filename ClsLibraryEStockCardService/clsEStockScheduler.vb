Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' The daily work of the scheduler service (005): the automatic backup plan that 003's data task
''' wizard stores in tb_LogMethod (AutomaticType = 1), and the hit-rank tables (and their archive)
''' ranked from the hits that IN confirmation counts into INV_Inventory.Inv_HitTotal.
''' </summary>
Public Class clsEStockScheduler

    ''' <summary>
    ''' Outcome of ExecuteAllMaintenanceTask; the steps run in this order and the first failure
    ''' ends the pass.
    ''' </summary>
    Public Enum MaintenanceTaskStatus
        SUCCESS = 0
        BACKUP_FAILED = 1
        UpdateItemPerLocRank_FAILED = 2
        UpdateSupplyRank_FAILED = 3
        UpdateSupplyLocRank_FAILED = 4
        GenerateHist_FAILED = 5
        CREATE_FOLDER_FAILED = 6
    End Enum

    ' RDBackupPlan values of XtraUserCtrlBackupSetting: Daily, Weekly, Monthly.
    Private Const PLAN_WEEKLY As String = "1"
    Private Const PLAN_MONTHLY As String = "2"

    Private m_dbSet As DBsetting
    ''' <summary>Folder of the backup this pass wrote, Nothing when the plan was not due.</summary>
    Private m_strBackupDirectory As String = Nothing

    ''' <summary>
    ''' Uses the shared setting; the first object builds it for the local eStockCard instance the
    ''' same way the backup tool does.
    ''' </summary>
    Public Sub New()
        m_dbSet = ServiceDBsetting()
    End Sub

    ''' <summary>True when a pass of today already finished (UpdateLastBackupTime was called).</summary>
    Public Function IsTodayBackupDone() As Boolean
        Dim dtLast As Object = GetLastBackupTime(False)
        Return dtLast IsNot Nothing AndAlso CDate(dtLast).Date = Today
    End Function

    ''' <summary>
    ''' Today at the plan's start time; midnight, the backup setting's default time, when no plan
    ''' is stored.
    ''' </summary>
    Public Function GetScanDateTime() As Date
        Dim plan As DataRow = ReadBackupPlan()
        If plan Is Nothing OrElse IsDBNull(plan("StartTime")) Then Return Today
        Return Today.Add(CDate(plan("StartTime")).TimeOfDay)
    End Function

    ''' <summary>
    ''' Backs up the database into the plan's folder when the plan is due, then rebuilds the rank
    ''' tables and today's history. strError gets the reason of a failure.
    ''' </summary>
    Public Function ExecuteAllMaintenanceTask(ByRef strError As String) As MaintenanceTaskStatus
        Dim plan As DataRow = ReadBackupPlan()
        If plan IsNot Nothing AndAlso IsBackupDue(CStr(plan("AutomaticPlan")).Trim) Then
            Dim strFolder As String = CStr(plan("DestDirectory")).Trim
            Try
                If Not Directory.Exists(strFolder) Then Directory.CreateDirectory(strFolder)
            Catch ex As Exception
                strError = ex.Message
                Return MaintenanceTaskStatus.CREATE_FOLDER_FAILED
            End Try

            Try
                Dim objTask As New clsDatabaseMainTask(m_dbSet)
                Dim nResult As clsDatabaseMainTask.DBTaskStatus = objTask.BackupDatabase(strFolder)
                If nResult <> clsDatabaseMainTask.DBTaskStatus.Success Then
                    strError = nResult.ToString()
                    Return MaintenanceTaskStatus.BACKUP_FAILED
                End If
            Catch ex As Exception
                strError = ex.Message
                Return MaintenanceTaskStatus.BACKUP_FAILED
            End Try
            m_strBackupDirectory = strFolder
        End If

        ' Items ranked by hits within each location.
        If Not RunStep(strError, "DELETE FROM item_hitrank_perloc",
                       "INSERT INTO item_hitrank_perloc (company_id, item_code, item_uom, lct_code, hit_count, hit_rank) " &
                       "SELECT inv_companyid, inv_itemId, inv_uom, inv_locId, ISNULL(SUM(Inv_HitTotal), 0), 0 FROM INV_Inventory GROUP BY inv_companyid, inv_itemId, inv_uom, inv_locId",
                       "UPDATE item_hitrank_perloc SET hit_rank = 1 + (SELECT COUNT(*) FROM item_hitrank_perloc r " &
                       "WHERE r.company_id = item_hitrank_perloc.company_id AND r.lct_code = item_hitrank_perloc.lct_code AND r.hit_count > item_hitrank_perloc.hit_count)") Then
            Return MaintenanceTaskStatus.UpdateItemPerLocRank_FAILED
        End If

        ' Items ranked by their hits in all locations, within each company.
        If Not RunStep(strError, "DELETE FROM item_hit_rank",
                       "INSERT INTO item_hit_rank (company_id, item_code, item_uom, hit_count, hit_rank) " &
                       "SELECT inv_companyid, inv_itemId, inv_uom, ISNULL(SUM(Inv_HitTotal), 0), 0 FROM INV_Inventory GROUP BY inv_companyid, inv_itemId, inv_uom",
                       "UPDATE item_hit_rank SET hit_rank = 1 + (SELECT COUNT(*) FROM item_hit_rank r " &
                       "WHERE r.company_id = item_hit_rank.company_id AND r.hit_count > item_hit_rank.hit_count)") Then
            Return MaintenanceTaskStatus.UpdateSupplyRank_FAILED
        End If

        ' Locations ranked by the hits of all their items.
        If Not RunStep(strError, "DELETE FROM location_hit_rank",
                       "INSERT INTO location_hit_rank (lct_code, hit_count, hit_rank) " &
                       "SELECT inv_locId, ISNULL(SUM(Inv_HitTotal), 0), 0 FROM INV_Inventory GROUP BY inv_locId",
                       "UPDATE location_hit_rank SET hit_rank = 1 + (SELECT COUNT(*) FROM location_hit_rank r " &
                       "WHERE r.hit_count > location_hit_rank.hit_count)") Then
            Return MaintenanceTaskStatus.UpdateSupplyLocRank_FAILED
        End If

        ' Today's item ranks kept in the archive; a retry the same day replaces them.
        If Not RunStep(strError, "DELETE FROM item_hit_rank_archive WHERE archive_date = @HistDate",
                       "INSERT INTO item_hit_rank_archive (archive_date, company_id, item_code, item_uom, hit_count, hit_rank) " &
                       "SELECT @HistDate, company_id, item_code, item_uom, hit_count, hit_rank FROM item_hit_rank") Then
            Return MaintenanceTaskStatus.GenerateHist_FAILED
        End If

        Return MaintenanceTaskStatus.SUCCESS
    End Function

    ''' <summary>
    ''' Records that today's pass finished, with the folder when it wrote a backup (the weekly and
    ''' monthly plans count from that).
    ''' </summary>
    Public Sub UpdateLastBackupTime()
        Dim conn As SqlConnection = OpenDB()
        Try
            Using cmd As New SqlCommand("INSERT INTO tb_BackupHistory (BackupTime, BackupDirectory) VALUES (@BackupTime, @BackupDirectory)", conn)
                cmd.Parameters.AddWithValue("@BackupTime", Now)
                cmd.Parameters.AddWithValue("@BackupDirectory", If(m_strBackupDirectory, CObj(DBNull.Value)))
                cmd.ExecuteNonQuery()
            End Using
        Finally
            m_dbSet.CloseDB()
        End Try
    End Sub

    ''' <summary>Daily is always due; weekly after 7 days and monthly after a month since the last backup.</summary>
    Private Function IsBackupDue(ByVal strPlan As String) As Boolean
        If strPlan <> PLAN_WEEKLY AndAlso strPlan <> PLAN_MONTHLY Then Return True
        Dim dtLast As Object = GetLastBackupTime(True)
        If dtLast Is Nothing Then Return True
        If strPlan = PLAN_WEEKLY Then Return CDate(dtLast).Date.AddDays(7) <= Today
        Return CDate(dtLast).Date.AddMonths(1) <= Today
    End Function

    ''' <summary>The latest finished pass (or the latest one that wrote a backup), Nothing if none.</summary>
    Private Function GetLastBackupTime(ByVal bWithBackup As Boolean) As Object
        Dim conn As SqlConnection = OpenDB()
        Try
            Using cmd As New SqlCommand("SELECT MAX(BackupTime) FROM tb_BackupHistory" &
                                        If(bWithBackup, " WHERE BackupDirectory IS NOT NULL", ""), conn)
                Dim result As Object = cmd.ExecuteScalar()
                If result Is Nothing OrElse IsDBNull(result) Then Return Nothing
                Return result
            End Using
        Finally
            m_dbSet.CloseDB()
        End Try
    End Function

    ''' <summary>The automatic backup plan (first one by StatusID), Nothing when none is stored.</summary>
    Private Function ReadBackupPlan() As DataRow
        Dim conn As SqlConnection = OpenDB()
        Try
            Dim dt As New DataTable
            Using da As New SqlDataAdapter("SELECT DestDirectory, AutomaticPlan, StartTime FROM tb_LogMethod WHERE AutomaticType = 1 ORDER BY StatusID", conn)
                da.Fill(dt)
            End Using
            If dt.Rows.Count = 0 Then Return Nothing
            Return dt.Rows(0)
        Finally
            m_dbSet.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Runs the statements of one step in one transaction (@HistDate is today); on an error the
    ''' step is rolled back, strError gets the message and the result is False.
    ''' </summary>
    Private Function RunStep(ByRef strError As String, ByVal ParamArray sqlStatements() As String) As Boolean
        Dim conn As SqlConnection = Nothing
        Dim trans As SqlTransaction = Nothing
        Try
            conn = OpenDB()
            trans = conn.BeginTransaction()
            For Each strSQL As String In sqlStatements
                Using cmd As New SqlCommand(strSQL, conn, trans)
                    If strSQL.Contains("@HistDate") Then cmd.Parameters.AddWithValue("@HistDate", Today)
                    cmd.ExecuteNonQuery()
                End Using
            Next
            trans.Commit()
            Return True
        Catch ex As Exception
            strError = ex.Message
            Try
                If trans IsNot Nothing Then trans.Rollback()
            Catch
            End Try
            Return False
        Finally
            m_dbSet.CloseDB()
        End Try
    End Function

    Private Function OpenDB() As SqlConnection
        Dim conn As SqlConnection = m_dbSet.LoginDB()
        If conn Is Nothing Then Throw New InvalidOperationException(m_dbSet.TestLogin())
        Return conn
    End Function

End Class
