' Lets the user pick a sample database from an XML list on the web, download it, and restore it in
' place of the current database. StartInstallSample must run first, because InitTableStyle builds
' the DBtable table that ReadUpdateXML fills and FillGrid binds to the grid. Clicking the get
' button reads the list. Clicking the install button then either runs the BackgroundWorker
' download or goes straight to the restore thread. The download's completion handler starts
' RestoreSampleDB on thread_restoredb, and the background code reaches the UI only through the
' Invoke-wrapped helpers.
Imports System.ServiceProcess
Imports System.Xml
Imports CPMConstantLib
Imports System.Net

Partial Public Class XtraUserCtrlSampleDBInstall
    ''' <summary>
    ''' Backing field for ProcessState, set from the restore thread through SetProcessStatusInvoke.
    ''' </summary>
    Public m_processstate As String
    ''' <summary>
    ''' Holds the single DBtable table. Other code reads its columns by position 0 to 6, so the
    ''' column order in InitTableStyle is part of the contract.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Name and source of the chosen file, taken from the selected row. The download and restore
    ''' steps read them after the click handler returns.
    ''' </summary>
    Private strSampleFile As String = String.Empty
    Private strFileVersionPath As String = String.Empty
    ''' <summary>
    ''' Folder where an already-present sample file is looked for and where RestoreSampleDB restores
    ''' from.
    ''' </summary>
    Private strSQLExtractDir As String = c_DATAPATH + My.Settings.datafiledir
    ''' <summary>
    ''' Kept as a field so the client outlives DownloadFile while DownloadFileAsync runs. The next
    ''' call disposes it.
    ''' </summary>
    Private client As System.Net.WebClient = Nothing
    ''' <summary>
    ''' Created unstarted. The click and completion handlers either start this instance or replace
    ''' it once it has stopped, because a Thread object cannot be started twice.
    ''' </summary>
    Dim thread_restoredb As New Threading.Thread(AddressOf RestoreSampleDB)

    Public Property ProcessState() As String
        Set(ByVal value As String)
            m_processstate = value
        End Set
        Get
            Return m_processstate
        End Get
    End Property

    ''' <summary>
    ''' Prepares the control: applies the skin, builds the table, and leaves the install button
    ''' disabled until a file list has been loaded.
    ''' </summary>
    Public Sub StartInstallSample()
        Call ApplyDefaultSkin(Me)
        ApplyDefaultSkinGridView(Me.gvSample, Me.gcSample, False, False)
        InitTableStyle()

        'Disable next stage button
        cmdInstalSample.Enabled = False
        lblDownload.Text = String.Empty
        Try
            ' Only the construction is tried. If it throws, the user is told to check the
            ' configured service name, and installation stays disabled.
            Dim sc As New ServiceController(c_SQLSERVICENAME)
        Catch ex As Exception
            lblStatus.Text = "Warning: Please check the service name(s) in the Configuration file!" & vbCrLf &
                "    Default set to """ & c_DEFAULTSQLSERVICENAME & """ and press the DB Migration button to restart the process."
            cmdInstalSample.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the DataSet with a new one holding DBtable. Columns 0 to 5 take the first six child
    ''' values of each XML entry, and column 6 is the IsSelect checkbox.
    ''' </summary>
    Public Sub InitTableStyle()
        ds = Nothing
        ds = New DataSet
        'Table properites
        ds.Tables.Add("DBtable")

        ds.Tables("DBtable").Columns.Add("DBFileName")
        ds.Tables("DBtable").Columns.Add("DBFileLastUpdate", GetType(DateTime))
        ds.Tables("DBtable").Columns.Add("DBFileSize")
        ds.Tables("DBtable").Columns.Add("IsExtracted")
        ds.Tables("DBtable").Columns.Add("DBFilePath")
        ds.Tables("DBtable").Columns.Add("DBFileFullPath")
        ds.Tables("DBtable").Columns.Add("IsSelect", GetType(Boolean))

    End Sub

    ''' <summary>
    ''' The wait cursor is reset on both branches. Me.Invoke runs ReadUpdateXML synchronously on the
    ''' UI thread.
    ''' </summary>
    Public Sub GetFileFromWeb()
        Me.Cursor = Cursors.WaitCursor
        'Check internet connection
        If IsInternetConnectionAvailable() = False Then
            MsgBox("No internet connection detected. Please re-check your PC's internet connection!", MsgBoxStyle.Information, "Information")
            Me.Cursor = Cursors.Default
        Else
            'start retrieving the list of file-to-be-updated.
            Me.Invoke(New MethodInvoker(AddressOf ReadUpdateXML))
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Protected Sub ReadUpdateXML()

        ' Web Client object
        Try
            ' This local client shadows the field and is disposed when the list download finishes.
            Using client As New WebClient
                If Not My.Computer.FileSystem.DirectoryExists(c_DATAPATH) Then
                    My.Computer.FileSystem.CreateDirectory(c_DATAPATH)
                End If
                ' Deletes any earlier copy first, so the existence check after the download
                ' reflects this download and not a stale file.
                If My.Computer.FileSystem.FileExists(c_DATAPATH & "\" & My.Settings.sampleFile) Then
                    My.Computer.FileSystem.DeleteFile(c_DATAPATH & "\" & My.Settings.sampleFile)
                End If
                client.DownloadFile(My.Settings.c_downloadPath &
                                My.Settings.sampleFile & "", c_DATAPATH & "\" & My.Settings.sampleFile)
            End Using
        Catch webe As WebException
            ' On a download error the grid keeps its previous contents and the install button is
            ' not enabled.
            MsgBox(webe.Message)
            Exit Sub
        End Try


        'Load update info file
        If Not System.IO.File.Exists(c_DATAPATH & "\" & My.Settings.sampleFile) Then
            MsgBox(My.Resources.Msg_XML_NOT_FOUND, 0)
            Exit Sub
        Else
            cmdInstalSample.Enabled = True
            Dim xmlfile As New XmlDocument
            ' With no resolver, external DTDs or entities referenced by the downloaded XML are not
            ' fetched.
            xmlfile.XmlResolver = Nothing
            ' Clears the old rows before parsing. If the version node is missing, the grid is left
            ' unchanged and stays with the earlier view.
            ds.Tables("DBtable").Clear()
            Try
                xmlfile.Load(c_DATAPATH & "\" & My.Settings.sampleFile)
                Dim Datanode As XmlNode = Nothing
                ' Selects the element named after the current database version under the Databases
                ' root. Each of its children is one downloadable file.
                Datanode = xmlfile.SelectSingleNode("Databases/" & c_databaseversion)

                Dim i = -1

                If Not Datanode Is Nothing Then
                    For Each databasefile_node As Xml.XmlNode In Datanode.ChildNodes
                        ' Skips entries whose first value is not a bare file name. That value is
                        ' later joined to local folder paths.
                        If Not IsPlainFileName(databasefile_node.ChildNodes(0).InnerText) Then
                            Continue For
                        End If
                        Dim aNewRow As DataRow
                        aNewRow = ds.Tables("DBtable").NewRow()

                        ' Values are mapped by child position, not by element name, so every entry
                        ' needs at least six children in column order. Fewer raises an exception
                        ' that this XmlException handler does not catch.
                        aNewRow(0) = databasefile_node.ChildNodes(0).InnerText
                        aNewRow(1) = databasefile_node.ChildNodes(1).InnerText
                        aNewRow(2) = databasefile_node.ChildNodes(2).InnerText
                        aNewRow(3) = databasefile_node.ChildNodes(3).InnerText
                        aNewRow(4) = databasefile_node.ChildNodes(4).InnerText
                        aNewRow(5) = databasefile_node.ChildNodes(5).InnerText
                        aNewRow(6) = False
                        ds.Tables("DBtable").Rows.Add(aNewRow)
                    Next

                    FillGrid()

                End If
            Catch ex As Xml.XmlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' True only for a non-empty name with no invalid file-name characters that is not "." or "..".
    ''' For example, "sample.bak" passes, while "..\sample.bak" fails because the backslash is an
    ''' invalid character.
    ''' </summary>
    Private Shared Function IsPlainFileName(ByVal name As String) As Boolean
        Return Not String.IsNullOrEmpty(name) AndAlso
            name.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) < 0 AndAlso
            name <> "." AndAlso name <> ".."
    End Function

    ''' <summary>
    ''' Binds a view of DBtable to the grid and regenerates its columns from the table.
    ''' </summary>
    Private Sub FillGrid()
        Dim dvm As DataViewManager
        Dim dv As DataView

        dvm = New DataViewManager(ds)

        dv = dvm.CreateDataView(ds.Tables("DBtable"))
        Me.gcSample.DataSource = dv

        Me.gvSample.PopulateColumns()
        Me.gvSample.BestFitColumns() 'Auto-Resize gv column
        ' Moves the IsSelect checkbox column to the first visible position. The loop then leaves
        ' only column 6 editable.
        Me.gvSample.Columns(6).VisibleIndex = 0
        For j = 0 To Me.gvSample.Columns.Count - 1
            Me.gvSample.Columns(j).OptionsColumn.AllowEdit = True
            If j <> 6 Then
                Me.gvSample.Columns(j).OptionsColumn.AllowEdit = False
            End If
        Next
    End Sub

    Private Sub cmdInstalSample_Click(sender As Object, e As EventArgs) Handles cmdInstalSample.Click
        If gvSample.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Sample_Data_Info, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Returns the rows whose checkbox is ticked. Exactly one must be ticked, otherwise the
        ' handler shows a message and returns.
        Dim rowi() As DataRow = ds.Tables(0).Select("IsSelect = True")

        If Not rowi.Length = 0 And rowi.Length > 1 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Sample_Data_Select_Only_By_One_Reload, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        Else
            If rowi.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Sample_Data_NotSelect_File, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If
        strSampleFile = rowi(0).Item(0).ToString()
        ' Column 5 is the full download location, which DownloadFile passes to New Uri.
        strFileVersionPath = rowi(0).Item(5).ToString()
        If Not IsPlainFileName(strSampleFile) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Sample_Data_NotSelect_File, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim flag_reload As Boolean = False

        ' If the file is already present locally, No reuses it without downloading, Yes downloads
        ' it again, and Cancel aborts.
        If My.Computer.FileSystem.FileExists(Me.strSQLExtractDir & "\" & strSampleFile) Then
            Dim result = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Install_Sample_File_Exist, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If result = DialogResult.No Then
                flag_reload = True
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If

        If flag_reload Then
            ' A running restore is left alone. A stopped thread is joined and replaced, and the
            ' new thread is started.
            If thread_restoredb.ThreadState <> System.Threading.ThreadState.Running Then
                If (thread_restoredb.ThreadState = Threading.ThreadState.Stopped) Then
                    thread_restoredb.Join()
                End If
                thread_restoredb = New Threading.Thread(AddressOf RestoreSampleDB)
                thread_restoredb.Start()
            End If
        Else
            ' Downloads first. The restore starts from HandlerDownloadFileCompleted.
            Me.backworkderdownload.RunWorkerAsync()
        End If

    End Sub


    ''' <summary>
    ''' Runs on a worker thread, so every UI change goes through the Invoke helpers.
    ''' </summary>
    Private Sub backworkderdownload_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles backworkderdownload.DoWork
        If ds.Tables("DBtable").Rows.Count > 0 Then
            EnableAllControlDuringRestoreDB()
            AddNewLine(InfoLine.NormalLine, "...prepare to download...")
            DownloadFile(strFileVersionPath, strSampleFile)
        End If
    End Sub

    ''' <summary>
    ''' Marshals itself onto the UI thread. Step text goes to lblDownload, and Warning or Success
    ''' text goes to lblStatus. Any other state changes neither label.
    ''' </summary>
    Private Sub AddNewLine(ByVal state As String, ByVal s As String)
        If Me.InvokeRequired Then
            Me.Invoke(New AddNewLineCallback(AddressOf AddNewLine), state, s)
        ElseIf state = InfoLine.Step Then
            Me.lblDownload.Text = s
        ElseIf state = InfoLine.Warning OrElse state = InfoLine.Success Then
            Me.lblStatus.Text = s
        End If
    End Sub
    Private Delegate Sub AddNewLineCallback(ByVal state As String, ByVal s As String)

    Private Sub SetProcessStatusInvoke(ByVal s As String)
        If Me.InvokeRequired Then
            Me.Invoke(New SetProcessStatusInvokeCallBack(AddressOf SetProcessStatusInvoke), s)
        Else
            ProcessState = s
        End If
    End Sub
    Private Delegate Sub SetProcessStatusInvokeCallBack(ByVal s As String)

    ''' <summary>
    ''' Locks the buttons and the grid while a download or restore is in progress.
    ''' </summary>
    Private Sub EnableAllControlDuringRestoreDB()
        If Me.InvokeRequired Then
            Me.Invoke(New EnableAllControlDuringRestoreDBCallback(AddressOf EnableAllControlDuringRestoreDB))
        Else
            ' Disable restore button...
            Me.cmdInstalSample.Enabled = False
            Me.cmdGetSample.Enabled = False
            Me.gvSample.OptionsBehavior.Editable = False
        End If
    End Sub
    Private Delegate Sub EnableAllControlDuringRestoreDBCallback()


    ''' <summary>
    ''' Creates the SQLScripts folder if needed and replaces the previous client with a new one.
    ''' DownloadFileAsync returns at once, and progress and completion arrive through the two
    ''' handlers.
    ''' </summary>
    Protected Sub DownloadFile(DownloadPath As String, FileName As String)
        Try
            If Not My.Computer.FileSystem.DirectoryExists(c_DATAPATH & "\SQLScripts") Then
                My.Computer.FileSystem.CreateDirectory(c_DATAPATH & "\SQLScripts")
            End If
            If client IsNot Nothing Then
                client.Dispose()
            End If
            client = New System.Net.WebClient()
            AddNewLine(InfoLine.Step, "File Name: " & FileName)
            AddHandler client.DownloadProgressChanged, AddressOf HandlerDownloadProcessChanged
            AddHandler client.DownloadFileCompleted, AddressOf HandlerDownloadFileCompleted

            ' New Uri throws UriFormatException for a malformed path, which this WebException
            ' handler does not catch.
            client.DownloadFileAsync(New Uri(DownloadPath), c_DATAPATH & "\SQLScripts" & "\" & FileName)
        Catch webe As WebException
            MsgBox(webe.Message)
            Exit Sub
        End Try
    End Sub

    Protected Sub HandlerDownloadProcessChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        ' Mirrors the client's percentage on the progress bar and label.
        SetPercentBarInvoke(e.ProgressPercentage)
    End Sub

    ''' <summary>
    ''' An error is shown and the controls are unlocked. On success the restore thread is started
    ''' unless it is already running, in which case the controls stay locked.
    ''' </summary>
    Protected Sub HandlerDownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            ShowMessageInvoke(e.Error.Message)
            EnableAllControlDuringRestoreDBEndCall()
        ElseIf Not e.Cancelled Then
            If thread_restoredb.ThreadState <> System.Threading.ThreadState.Running Then
                EnableAllControlDuringRestoreDBEndCall()
                ' A stopped thread must be replaced before starting. An unstarted one, such as the
                ' initial instance, is started as is.
                If thread_restoredb.ThreadState = Threading.ThreadState.Stopped Then
                    thread_restoredb = New Threading.Thread(AddressOf RestoreSampleDB)
                End If
                thread_restoredb.Start()
            Else
                EnableAllControlDuringRestoreDB()
            End If
        End If
    End Sub

    Private Sub EnableAllControlDuringRestoreDBEndCall()
        If Me.InvokeRequired Then
            Me.Invoke(New EnableAllControlDuringRestoreDBEndCallback(AddressOf EnableAllControlDuringRestoreDBEndCall))
        Else
            Me.cmdInstalSample.Enabled = True
            Me.cmdGetSample.Enabled = True
            Me.gvSample.OptionsBehavior.Editable = True
        End If
    End Sub
    Private Delegate Sub EnableAllControlDuringRestoreDBEndCallback()

    ''' <summary>
    ''' For example, 80 sets the bar to 80 and the label to "80%".
    ''' </summary>
    Private Sub SetPercentBarInvoke(ByVal percent As Integer)
        If Me.InvokeRequired Then
            Me.Invoke(New SetPercentBarInvokeCallBack(AddressOf SetPercentBarInvoke), percent)
        Else
            Me.DownloadProgress.EditValue = percent
            Me.lblPercent.Text = CStr(percent) & "%"
        End If
    End Sub
    Private Delegate Sub SetPercentBarInvokeCallBack(ByVal percent As Integer)

    Private Sub ShowMessageInvoke(ByVal s As String)
        If Me.InvokeRequired Then
            Me.Invoke(New ShowMessageInvokeCallBack(AddressOf ShowMessageInvoke), s)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, s, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Delegate Sub ShowMessageInvokeCallBack(ByVal s As String)

    ''' <summary>
    ''' Runs on thread_restoredb. It stops the services, backs up the current database, restores the
    ''' chosen file from strSQLExtractDir, restarts the services, and advances the bar through 10,
    ''' 20, 80 and 100.
    ''' </summary>
    Protected Sub RestoreSampleDB()
        EnableAllControlDuringRestoreDB()

        SetProcessStatusInvoke("Restore Sample Data")
        AddNewLine(InfoLine.Step, "Live Reporting Services")

        'Progress: 10%
        SetPercentBarInvoke(10)

        'Stop Windows Services before Backup
        StopServiceBeforeBackup()

        'Progress: 20%
        SetPercentBarInvoke(20)

        'Backup before importing Database.
        Dim dBTaskMain As clsDatabaseMainTask = Nothing
        dBTaskMain = New clsDatabaseMainTask(ConnectionMgr)

        Dim dbtStatus As clsDatabaseMainTask.DBTaskStatus

        ' A failed backup only warns the user. The restore below still runs.
        dbtStatus = dBTaskMain.BackupDatabase(BackupDir, "Backup only before be override by other Sample data")

        If dbtStatus = clsDatabaseMainTask.DBTaskStatus.Success Then
            AddNewLine(InfoLine.Success, "Backup database succesfully to sample folder")
        Else
            ShowMessageInvoke("Sample data back up process is not successful. However, you will be provided an option to Reset your database to an empty database and/or to Restore a backup database from any local or network drive later.")
        End If

        Dim resttstatus = dBTaskMain.RestoreDatabase(Me.strSQLExtractDir, Me.strSampleFile)

        'Progress: 80%
        SetPercentBarInvoke(80)
        ' Every listed status restarts the services. A status not listed here leaves them stopped,
        ' though the bar still reaches 100 and the controls are unlocked.
        Select Case resttstatus
            Case clsDatabaseMainTask.DBTaskStatus.BackupDirectoryNotFound
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_MAIN_DIR_NOT_FOUND)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.Fail
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.ParameterNotCorrect
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.SQLServerNotInstalled
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_MAIN_RESTORE_ONLY_ON_LOCAL)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.RestoreDirectoryNotFound
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_MAIN_RESTORE_FAILED)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.Success
                AddNewLine(InfoLine.Success, My.Resources.Msg_DATA_MAIN_RESTORE_OK_RESTART_NOW)
                ShowMessageInvoke(My.Resources.Msg_DATA_MAIN_RESTORE_OK_RESTART_NOW)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.UnauthorizedPermission
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_RESTORE_NEED_ADMIN_USER)
                StartServiceAfterRestore()
            Case clsDatabaseMainTask.DBTaskStatus.IOException
                AddNewLine(InfoLine.Warning, My.Resources.Msg_DATA_RESTORE_FILE_IO_PROB)
                StartServiceAfterRestore()
        End Select


        AddNewLine(InfoLine.Step, "Live Reporting Services")
        ' NormalLine matches neither branch in AddNewLine, so this text changes no label.
        AddNewLine(InfoLine.NormalLine, "Prepare for backup process... stopping Live Reporting Service.")


        SetProcessStatusInvoke("You done so far...")

        'Progress: 100%
        SetPercentBarInvoke(100)

        ' Unlocks the controls whatever the restore result.
        EnableAllControlDuringRestoreDBEndCall()
    End Sub

    ''' <summary>
    ''' Stops the database service first, then the reporting service. StartServiceAfterRestore
    ''' starts them in the same order.
    ''' </summary>
    Private Sub StopServiceBeforeBackup()
        SendSignalToService(c_DBSERVICENAME, "stop")
        SendSignalToService(c_REPORTINGNAME, "stop")
    End Sub

    Private Sub StartServiceAfterRestore()
        SendSignalToService(c_DBSERVICENAME, "start")
        SendSignalToService(c_REPORTINGNAME, "start")
    End Sub

    Private Sub cmdGetSample_Click(sender As Object, e As EventArgs) Handles cmdGetSample.Click
        GetFileFromWeb()
    End Sub

End Class
