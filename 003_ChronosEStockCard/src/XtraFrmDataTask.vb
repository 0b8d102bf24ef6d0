' Runs a wizard-style form for database maintenance: a first step picks a task, then one of four
' reusable user controls (backup now, backup plan, restore, archive) fills pnlControl. The text of
' cmdNext and cmdCancel records which step is showing, and both click handlers branch on that text
' rather than on a separate state field. Form fields hold the chosen task and three directory
' values loaded from glb settings at load time. Moving back copies edits from the current control
' into those fields, and moving forward copies them into the control again. Backup and restore run
' through clsDatabaseMainTask; a saved plan is written to tb_LogMethod and back into glb.
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Data.SqlClient
Imports eStockCardCustomReport

Imports System.IO

Imports System.ServiceProcess
Imports clsMigrationTools

Partial Public Class XtraFrmDataTask
    ''' <summary>
    ''' Starts as "BackupPlan" but is replaced in Load by the stored plan, before any step reads it.
    ''' </summary>
    Dim BACKUP_PLAN As String = "BackupPlan"
    ''' <summary>
    ''' Starts as "TaskSelection", which matches no case in moveTo_NextStep or moveTo_Cancel; it is
    ''' also the first value given to the task radio group.
    ''' </summary>
    Dim TaskSelection As String = "TaskSelection"
    ''' <summary>
    ''' The three directory fields all start from glb.INI_DB_DATA_DIRECTORY but can then differ:
    ''' DEST_DIRECTORY feeds the backup-now step, BACKUP_DIR the restore step and BACKUP_DIRECTORY
    ''' the backup-plan step.
    ''' </summary>
    Dim DEST_DIRECTORY As String = String.Empty
    Dim BACKUP_DIR As String = String.Empty
    Dim BACKUP_DIRECTORY As String = String.Empty
    ''' <summary>
    ''' Each step control is created once and reused, so values typed into it stay there across
    ''' navigation until a moveTo_* method writes over them.
    ''' </summary>
    Dim taskStep1 As New XtraUserCtrlDataTaskStep1
    Dim backupSet As New XtraUserCtrlBackupSetting
    Dim backupNowCtrl As New XtraUserCtrlBackupNow
    Dim restoreCtrl As New XtraUserCtrlRestoreDatabase
    Dim archiveCtrl As New XtraUserCtrlDataArchiveSet

    ''' <summary>
    ''' Only the control currently in pnlControl is part of the form's control tree, so the others
    ''' would not be disposed with the form; each one is therefore disposed explicitly.
    ''' </summary>
    Private Sub XtraFrmDataTask_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        taskStep1.Dispose()
        taskStep1 = Nothing

        backupSet.Dispose()
        backupSet = Nothing

        backupNowCtrl.Dispose()
        backupNowCtrl = Nothing

        restoreCtrl.Dispose()
        restoreCtrl = Nothing

        archiveCtrl.Dispose()
        archiveCtrl = Nothing
    End Sub

    Private Sub XtraFrmDataTask_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)

        Dim localize As New clsChronosLocalization(Me, False)
        localize.Localize()

        ' The fields are loaded after localisation and before the first step is shown, because
        ' moveTo_TaskSelection and the later steps read them.
        DEST_DIRECTORY = glb.INI_DB_DATA_DIRECTORY
        BACKUP_PLAN = glb.INI_DB_AUTO_BACKUP_PLAN
        BACKUP_DIR = glb.INI_DB_DATA_DIRECTORY
        BACKUP_DIRECTORY = glb.INI_DB_DATA_DIRECTORY
        moveTo_TaskSelection()
    End Sub
#Region "Move To"


    Private Sub moveTo_TaskSelection()
        ' Clearing the panel only removes the previous step control; it stays alive in its field
        ' for reuse.
        pnlControl.Controls.Clear()
        taskStep1.Dock = DockStyle.Fill

        ' Giving back the last TaskSelection means that returning to this step shows the task that
        ' was chosen before.
        taskStep1.RGtaskSelect.EditValue = TaskSelection
        taskStep1.Cursor = Cursors.Arrow

        pnlControl.Controls.Add(taskStep1)

        '----Controls setting
        cmdBack.Visible = False
        cmdNext.Visible = True
        cmdNext.Text = My.Resources.String_FrmDataTask_cmdNext_Text
        cmdCancel.Visible = True
        cmdCancel.Text = My.Resources.String_COM_cmdClose2_Text
    End Sub

    ''' <summary>
    ''' Runs both for cmdBack and, from the archive step, for cmdCancel while it shows the back
    ''' text. It saves what was edited in the current step into the form fields, because going
    ''' forward again fills the control from those fields and would otherwise lose the edits.
    ''' </summary>
    Private Sub moveTo_Cancel(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click

        Select Case TaskSelection
            Case "BackupNow"
                DEST_DIRECTORY = backupNowCtrl.txtDestDirectory.Text
            Case "BackupPlan"
                BACKUP_PLAN = backupSet.RDBackupPlan.EditValue.ToString
                BACKUP_DIRECTORY = backupSet.txtBackupDirectory.Text
                ' IIf evaluates both arguments; a value in tmBackup that is not a date falls back
                ' to DEFAULT_TIME.
                gInitTime = IIf(IsDate(backupSet.tmBackup.EditValue), backupSet.tmBackup.EditValue, DEFAULT_TIME)
            ' The archive step has nothing to carry back.
            Case "ArchiveSet"

            Case "RestoreDatabase"
                BACKUP_DIR = restoreCtrl.txtBackupDirectory.Text

        End Select

        moveTo_TaskSelection()
    End Sub

    ''' <summary>
    ''' The archive step hides cmdNext and cmdBack. Its only way out is cmdCancel, relabelled with
    ''' the back text, which cmdCancel_Click sends to moveTo_Cancel.
    ''' </summary>
    Private Sub moveTo_ArchiveSet()
        pnlControl.Controls.Clear()

        archiveCtrl.Dock = DockStyle.Fill
        archiveCtrl.Cursor = Cursors.Arrow

        ' Reads the archive size before the control is added to the panel, so the figures are in
        ' place when it appears.
        archiveCtrl.ReadDatabaseArchiveSize()

        pnlControl.Controls.Add(archiveCtrl)

        '----Controls setting
        cmdBack.Visible = False
        cmdNext.Visible = False
        cmdCancel.Text = My.Resources.String_COM_cmdBack2_Text

    End Sub


    Private Sub moveTo_BackupNow()
        pnlControl.Controls.Clear()

        backupNowCtrl.Dock = DockStyle.Fill
        backupNowCtrl.Cursor = Cursors.Arrow

        ' Fills the destination box from DEST_DIRECTORY, which holds the Load value or the last
        ' value typed into this step.
        backupNowCtrl.txtDestDirectory.Text = DEST_DIRECTORY

        pnlControl.Controls.Add(backupNowCtrl)

        '----Controls setting
        cmdBack.Visible = True

        ' This text is what cmdNext_Click checks to start a backup.
        cmdNext.Text = My.Resources.String_FrmDataTask_cmdNext_backup_now_Text
        cmdCancel.Text = My.Resources.String_COM_cmdClose2_Text
    End Sub

    Private Sub moveTo_BackupPlan()
        pnlControl.Controls.Clear()

        backupSet.Dock = DockStyle.Fill
        backupSet.Cursor = Cursors.Arrow

        ' The stored plan is lowercased before it becomes the radio group's value.
        backupSet.RDBackupPlan.EditValue = BACKUP_PLAN.ToLower
        backupSet.txtBackupDirectory.Text = BACKUP_DIRECTORY

        ' If gInitTime does not hold a date, the time editor is set to DEFAULT_TIME.
        If IsDate(gInitTime) Then
            backupSet.tmBackup.EditValue = gInitTime
        Else
            backupSet.tmBackup.EditValue = DEFAULT_TIME
        End If

        pnlControl.Controls.Add(backupSet)

        '----Controls setting
        cmdBack.Visible = True

        ' With the save text on cmdNext, cmdNext_Click routes the click to saveBackupSetting.
        cmdNext.Text = My.Resources.String_COM_cmdSave2_Text
        cmdCancel.Text = My.Resources.String_COM_cmdClose2_Text
    End Sub

    Private Sub moveTo_RestoreDatabase()
        pnlControl.Controls.Clear()

        restoreCtrl.Dock = DockStyle.Fill
        ' The directory is placed in the text box before ReadBackupFileList is called, and the
        ' list is read each time the step is entered.
        restoreCtrl.txtBackupDirectory.Text = BACKUP_DIR
        restoreCtrl.ReadBackupFileList()

        restoreCtrl.Cursor = Cursors.Arrow

        pnlControl.Controls.Add(restoreCtrl)

        cmdBack.Visible = True

        ' This text is what cmdNext_Click checks to start a restore.
        cmdNext.Text = My.Resources.String_FrmDataTask_cmdNext_restore_now_Text
        cmdCancel.Text = My.Resources.String_COM_cmdClose2_Text

    End Sub

    ''' <summary>
    ''' Any TaskSelection other than the four listed values, such as the initial "TaskSelection",
    ''' leaves the current step in place.
    ''' </summary>
    Private Sub moveTo_NextStep()
        Select Case TaskSelection
            Case "BackupNow"
                moveTo_BackupNow()
            Case "BackupPlan"
                moveTo_BackupPlan()
            Case "RestoreDatabase"
                moveTo_RestoreDatabase()
            Case "ArchiveSet"
                moveTo_ArchiveSet()
        End Select
    End Sub


#End Region

#Region "Nav Button"


    ''' <summary>
    ''' The branch depends on cmdNext's current text, set by the last moveTo_* call. For example,
    ''' after moveTo_BackupPlan the text is the save string, so the click saves the plan. If two
    ''' resource strings were equal, the earlier branch would win.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If cmdNext.Text = My.Resources.String_FrmDataTask_cmdNext_Text Then
            '---to Process next---
            TaskSelection = taskStep1.RGtaskSelect.EditValue.ToString
            moveTo_NextStep()
        ElseIf cmdNext.Text = My.Resources.String_FrmDataTask_cmdNext_backup_now_Text Then
            ' The destination is read from the text box at click time, so an edit made without
            ' leaving the step is used.
            DEST_DIRECTORY = backupNowCtrl.txtDestDirectory.Text

            startBackup()
        ElseIf cmdNext.Text = My.Resources.String_COM_cmdSave2_Text Then

            saveBackupSetting()

        ElseIf cmdNext.Text = My.Resources.String_FrmDataTask_cmdNext_restore_now_Text Then
            BACKUP_DIR = restoreCtrl.txtBackupDirectory.Text

            startBackupFile()

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the last database server in the settings names this machine's
    ''' instance. Both sides are compared trimmed and in upper case, so machine "PC01" with instance
    ''' "SQLEXPRESS" gives "PC01\SQLEXPRESS" and matches a setting of " pc01\sqlexpress".
    ''' </summary>
    Private Function checkLocalDB() As Boolean
        Dim strDBNAME As String = Environment.MachineName + "\" + glb.DBMS_INSTANCE_NAME

        If My.Settings.latest_db_server.ToUpper.Trim.Equals(strDBNAME.ToUpper.Trim) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Both services are signalled in the same order, SQL service first and then worker, here and
    ''' in startService.
    ''' </summary>
    Private Sub stopService()
        ''----Stop all Chronos services----
        Common.SendSignalToService(glb.SRV_NAME_ChronosSQLService, "STOP")
        Common.SendSignalToService(glb.SRV_NAME_ChronosWorker, "STOP")
    End Sub

    Private Sub startService()
        ''----Start all Chronos services----
        Common.SendSignalToService(glb.SRV_NAME_ChronosSQLService, "START")
        Common.SendSignalToService(glb.SRV_NAME_ChronosWorker, "START")
    End Sub

    Private Sub startBackup()
        '----Check local database----
        If Not checkLocalDB() Then
            ' The early exit happens before the wait cursor is set, so the cursor is only reset.
            XtraMessageBox.Show(LookAndFeel, "此電腦未安裝 eStockCard5 系統資料庫，無法執行備份功能！", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim bkfmgr As New clsDatabaseMainTask(gDBsetting)
        Dim result As clsDatabaseMainTask.DBTaskStatus

        ' The second argument is passed as Nothing; the status that comes back decides which
        ' message is shown.
        result = bkfmgr.BackupDatabase(DEST_DIRECTORY, Nothing)


        Select Case result
            Case clsDatabaseMainTask.DBTaskStatus.BackupDirectoryNotFound
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_NOT_FOUND, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Cursor = Cursors.Default
            ' Fail and ParameterNotCorrect show the same backup-failed message.
            Case clsDatabaseMainTask.DBTaskStatus.Fail
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_BACKUP_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
            Case clsDatabaseMainTask.DBTaskStatus.ParameterNotCorrect
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_BACKUP_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
            Case clsDatabaseMainTask.DBTaskStatus.SQLServerNotInstalled
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_BACKUP_ONLY_ON_LOCAL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
            Case clsDatabaseMainTask.DBTaskStatus.Success
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_BACKUP_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Cursor = Cursors.Default
            Case clsDatabaseMainTask.DBTaskStatus.UnauthorizedPermission
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_UNAUTHOR_BACKUP, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
            Case clsDatabaseMainTask.DBTaskStatus.IOException
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_BACKUP_FILE_IO_ERROR, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
            Case clsDatabaseMainTask.DBTaskStatus.BackupFileNotFound
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_BACKUP_FILE_NOT_FOUND_CHECK_PERMISSION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' The glb values are written only when both checks return 0. chkBackupDirectory works on the
    ''' form alone, while chkBackupSetting also writes to the database.
    ''' </summary>
    Private Sub saveBackupSetting()
        '----Chk backup directory----
        If chkBackupDirectory() < 0 Then Exit Sub
        '----Chk backup plan----
        If chkBackupSetting() < 0 Then Exit Sub

        ' glb already received these values inside chkBackupSetting. The directory is trimmed here
        ' as it was there, but the plan here is the radio group's current value.
        glb.INI_DB_DATA_DIRECTORY = backupSet.txtBackupDirectory.Text.Trim
        glb.INI_DB_AUTO_BACKUP_PLAN = backupSet.RDBackupPlan.EditValue.ToString
    End Sub

    ''' <summary>
    ''' Returns -1 after showing a warning, or 0 when the directory exists (or was just created with
    ''' the user's consent), a plan is chosen and a time is set. The empty test uses the trimmed
    ''' text, but DirectoryExists and CreateDirectory receive the text untrimmed.
    ''' </summary>
    Private Function chkBackupDirectory() As Integer
        If backupSet.txtBackupDirectory.Text.Trim() <> String.Empty Then
            If Not My.Computer.FileSystem.DirectoryExists(backupSet.txtBackupDirectory.Text) Then
                Dim result As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_BACKUP_CREATE_FOLDER, _
                                                                 My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = Windows.Forms.DialogResult.Yes Then
                    My.Computer.FileSystem.CreateDirectory(backupSet.txtBackupDirectory.Text)
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_INVALID_FOLDER_PATH, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1
                End If
            End If
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End If

        ' A plan is missing when its value is Nothing or its string form is empty.
        If backupSet.RDBackupPlan.EditValue Is Nothing OrElse backupSet.RDBackupPlan.EditValue.ToString = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_MUST_SEL_PLAN, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End If

        If backupSet.tmBackup.EditValue Is Nothing Then
            XtraMessageBox.Show(LookAndFeel, "時間選項不可為空白", My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Writes the automatic backup row for the current gStatus into tb_LogMethod: an UPDATE when
    ''' that row exists, otherwise an INSERT with AutomaticType 1. It also sets gInitTime from the
    ''' time editor before it validates the folder.
    ''' </summary>
    Private Function chkBackupSetting() As Integer
        Dim plan, backupfolder As String

        plan = backupSet.RDBackupPlan.EditValue.ToString
        gInitTime = backupSet.tmBackup.Time

        backupfolder = String.Empty

        If backupSet.txtBackupDirectory.Text.Trim <> String.Empty Then
            backupfolder = backupSet.txtBackupDirectory.Text.Trim
        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_CANNOT_EMPTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End If

        ' The same connection is used first for the lookup reader and then for the write command.
        gDBsetting.OpenDB()

        Dim command As New SqlCommand
        Dim reader As SqlDataReader

        With command
            .CommandType = CommandType.Text
            .Connection = gDBsetting.DBConnection
            .CommandText = "Select * From tb_LogMethod Where StatusID = @StatusID AND AutomaticType = 1"
            .Parameters.AddWithValue("@StatusID", gStatus)
        End With
        reader = command.ExecuteReader()
        ' HasRows shows whether the SELECT found any rows. The reader is closed in both branches
        ' before the command runs again on the same connection, which cannot run a second command
        ' while a reader is still open on it.
        reader.Read()
        If reader.HasRows Then
            'update tb_LogMethod data

            reader.Close()
            Dim ret As Integer

            With command
                .CommandType = CommandType.Text
                .Connection = gDBsetting.DBConnection
                ' The WHERE matches on StatusID and AutomaticType 1, so only the automatic row for
                ' that status is overwritten.
                .CommandText = "Update tb_LogMethod Set DestDirectory = @DestDirectory," + _
                                                       "AutomaticPlan = @AutomaticPlan," + _
                                                       "StartTime = @StartTime," + _
                                                       "AutomaticType = 1" + _
                                                 " Where StatusID = @StatusID AND AutomaticType = 1"
                ' The @StatusID parameter from the SELECT is still on the command; without Clear,
                ' adding it again would give a duplicate parameter name.
                .Parameters.Clear()
                .Parameters.AddWithValue("@DestDirectory", backupfolder)
                .Parameters.AddWithValue("@AutomaticPlan", plan)
                ' The start time is stored as the string form of gInitTime.
                .Parameters.AddWithValue("@StartTime", CType(gInitTime, String))
                .Parameters.AddWithValue("@StatusID", gStatus)
            End With
            ret = command.ExecuteNonQuery()

            ' Only -1 counts as failure; a row count of 0 or more goes on to the success message.
            If ret = -1 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
        Else
            'new tb_LogMethod data
            reader.Close()
            Dim ret As Integer

            With command
                .CommandType = CommandType.Text
                .Connection = gDBsetting.DBConnection
                .CommandText = "INSERT tb_LogMethod (DestDirectory,AutomaticPlan,StatusID,StartTime,AutomaticType)" + _
                                    " VALUES (@DestDirectory," + _
                                            "@AutomaticPlan," + _
                                            "@StatusID," + _
                                            " @StartTime, 1 )"
                ' The command is reused from the SELECT, so its parameters are cleared here as in
                ' the update branch.
                .Parameters.Clear()
                .Parameters.AddWithValue("@DestDirectory", backupfolder)
                .Parameters.AddWithValue("@AutomaticPlan", plan)
                .Parameters.AddWithValue("@StatusID", gStatus)
                .Parameters.AddWithValue("@StartTime", CType(gInitTime, String))
            End With
            ret = command.ExecuteNonQuery()

            If ret = -1 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
        End If

        ' After a successful save the new folder is copied into glb and into DEST_DIRECTORY and
        ' BACKUP_DIRECTORY, so the backup-now and backup-plan steps show it the next time they
        ' open.
        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

        glb.INI_DB_DATA_DIRECTORY = backupfolder
        glb.INI_DB_AUTO_BACKUP_PLAN = plan
        DEST_DIRECTORY = backupfolder
        BACKUP_DIRECTORY = backupfolder
        Return 0
    End Function


    ''' <summary>
    ''' Restores the file selected in the list. Failing checks exit before any service is stopped,
    ''' and once the services are stopped, every branch of the status Select starts them again.
    ''' </summary>
    Private Sub startBackupFile()
        '----Check local database----
        If Not checkLocalDB() Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED_ON_REMOTO_CONN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If restoreCtrl.lvFileBackup.Items.Count > 0 Then
            ' A list with items but no focused item prompts the user to pick one, and nothing is
            ' restored.
            If restoreCtrl.lvFileBackup.FocusedItem Is Nothing Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_CHOOSE_RESTORE_FILE, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                restoreCtrl.lvFileBackup.Focus()
            Else
                Me.Cursor = Cursors.WaitCursor

                Dim fileName As String = restoreCtrl.lvFileBackup.FocusedItem.Text

                ' When the displayed name contains "-", only the part after the last "^" is kept.
                ' For example, "A-B^data.bak" becomes "data.bak"; a name with no "^" is kept
                ' whole.
                If fileName.Contains("-") Then
                    fileName = fileName.Split("^".ToCharArray())(fileName.Split("^".ToCharArray()).Length - 1).ToString
                End If

                '-------stop all services-------
                stopService()

                Dim bkfmgr As New clsDatabaseMainTask(gDBsetting)

                Dim result As clsDatabaseMainTask.DBTaskStatus = bkfmgr.RestoreDatabase(BACKUP_DIR, fileName)

                Select Case result
                    Case clsDatabaseMainTask.DBTaskStatus.BackupDirectoryNotFound
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_DIR_NOT_FOUND, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.Fail
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.ParameterNotCorrect
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.SQLServerNotInstalled
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_ONLY_ON_LOCAL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.RestoreDirectoryNotFound
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.Success
                        ' The answer in result2 is not used further; the services are restarted in
                        ' the same way as in the failure branches.
                        Dim result2 As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_OK_RESTART_NOW, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

                        Me.Cursor = Cursors.Default

                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.UnauthorizedPermission
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_RESTORE_NEED_ADMIN_USER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    Case clsDatabaseMainTask.DBTaskStatus.IOException
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_RESTORE_FILE_IO_PROB, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                    ' An unlisted status shows no message but still resets the cursor and restarts
                    ' the services.
                    Case Else
                        Me.Cursor = Cursors.Default
                        '-------Start all services------
                        startService()
                End Select
            End If

        Else
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_DATA_MAIN_RESTORE_FILE_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Like cmdNext, this button's action depends on its current text: the close text closes the
    ''' form, the cancel text asks for confirmation first, and the back text returns to task
    ''' selection through moveTo_Cancel.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If cmdCancel.Text = My.Resources.String_COM_cmdClose2_Text Then
            Me.Close()
        ElseIf cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text Then

            Dim _result As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_EXIT_CONFIRM, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If _result = Windows.Forms.DialogResult.Yes Then
                Me.Close()
            ElseIf _result = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        ElseIf cmdCancel.Text = My.Resources.String_COM_cmdBack2_Text Then
            moveTo_Cancel(Me, Nothing)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Counts the rows in the first table returned by Common.LookupItemByStatus for the current
    ''' gStatus and item type tsHSCode with -1 as the last argument. Returns 0 when no DataSet comes
    ''' back.
    ''' </summary>
    Private Function LookupNoInUse() As Integer
        Dim iRecord As Integer = 0
        Dim oRet As New DataSet

        oRet = Common.LookupItemByStatus(gDBsetting, gStatus, Common.TS_ITEM_TYPE.tsHSCode, -1)

        If Not oRet Is Nothing Then
            iRecord = oRet.Tables(0).Rows.Count
        End If

        oRet = Nothing

        Return iRecord
    End Function

    ''' <summary>
    ''' Runs a series of text commands on objDb's connection. It returns False when the second
    ''' command reports -1 or when any exception occurs, and True otherwise. Each of these paths
    ''' closes the connection before returning.
    ''' </summary>
    Private Function CreateDBSetting(ByRef objDb As DBsetting) As Boolean

        Try
            Dim objcmd As New SqlCommand

            objDb.OpenDB()

            With objcmd
                .CommandType = CommandType.Text
                .Connection = objDb.DBConnection
                .CommandText = "USE [{0}]" & Chr(13) & Chr(10)
            End With


            objcmd.ExecuteNonQuery()

            Dim ret As Integer
            With objcmd
                .CommandText = "" & Chr(13) & Chr(10)
                ret = .ExecuteNonQuery
            End With

            If ret = -1 Then
                With objcmd
                    .CommandText = "" & Chr(13) & Chr(10)
                    .ExecuteNonQuery()
                End With

                objDb.CloseDB()
                objcmd.Dispose()
                objcmd = Nothing

                Return False
            End If


            With objcmd
                .CommandText = "" & Chr(13) & Chr(10)
                .ExecuteNonQuery()
            End With

            objDb.CloseDB()
            objcmd.Dispose()
            Return True

        Catch ex As Exception
            objDb.CloseDB()

            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Return False
        End Try


    End Function


End Class
