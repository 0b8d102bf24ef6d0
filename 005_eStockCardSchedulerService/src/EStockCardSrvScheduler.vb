' Runs a Windows service whose single background worker wakes about every five minutes and runs
' the scheduler library's maintenance tasks when the clock is inside a ten-minute window after a
' configured scan time. OnStart registers the event source and starts the worker thread, and
' OnStop interrupts and joins it. Each pass of EventAction creates a new clsEStockScheduler and
' asks it whether today's backup is done, which sets m_bScanned. It then compares the clock with
' GetScanDateTime and writes the returned MaintenanceTaskStatus to the event log. The two flag
' fields are read and written only by the worker thread.
Imports System.ServiceProcess
Imports System.Timers
Imports System.Type
Imports System.Threading
Imports Chronos.EStockCard.ClsLibraryEStockCardService
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class EStockCardSrvScheduler
    Inherits System.ServiceProcess.ServiceBase

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Worker thread started in OnStart; OnStop checks it against Nothing before interrupting it.
    ''' </summary>
    Dim t As Thread
    ''' <summary>
    ''' True once today's maintenance counts as done. It is reset from IsTodayBackupDone at the top
    ''' of each pass, so a value set after a run lasts only until the next pass.
    ''' </summary>
    Dim m_bScanned As Boolean = False
    ''' <summary>
    ''' Date of the last successful run, shown in the run log entry; until a run succeeds it holds
    ''' the Date type's default value.
    ''' </summary>
    Dim m_strLastDate As Date

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'The service overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' The main entry point for the process
    <System.Diagnostics.DebuggerNonUserCode()> _
    <MTAThread()> _
    Shared Sub Main()
        Dim ServicesToRun() As System.ServiceProcess.ServiceBase

        ' More than one user Service may run within the same process. To add
        ' another service to this process, change the following line to
        ' create a second service object.
        ServicesToRun = New System.ServiceProcess.ServiceBase() {New EStockCardSrvScheduler}

        ' Run blocks and hands this thread to the service control manager until the service stops.
        System.ServiceProcess.ServiceBase.Run(ServicesToRun)

    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AutoLog = False
        Me.ServiceName = "EStockSchedular"
    End Sub

    Protected Overloads Overrides Sub OnStart(ByVal args() As String)
        ' Creating an event source needs administrative rights; the installer runs the service as
        ' LocalSystem.
        If Not EventLog.SourceExists("EStockSchedular") Then
            EventLog.CreateEventSource("EStockSchedular", "EStockSchedular Log")
        End If

        EventLog.WriteEntry("EStockSchedular Log", "This is log on", EventLogEntryType.Information)

        ' EventAction takes an Object, so this binds as a parameterized start, and Start with no
        ' argument passes Nothing.
        t = New Thread(AddressOf Me.EventAction)
        ' A background thread doesn't keep the process alive; OnStop ends the loop.
        t.IsBackground = True
        t.Start()
    End Sub

    Protected Overloads Overrides Sub OnStop()
        EventLog.WriteEntry("EStockSchedular Log", "This is log off", EventLogEntryType.Information)
        ' Wakes the worker from its pause (again, if a pass took the first wake) so it ends before
        ' the service stops.
        Do While t IsNot Nothing AndAlso t.IsAlive
            t.Interrupt()
            ' Each round waits at most one second, and the loop ends only once the worker has
            ' exited.
            t.Join(1000)
        Loop
    End Sub

    Private Sub EventAction(ByVal sender As Object)

        ' The loop runs until OnStop interrupts a pause; every path through it either sleeps or is
        ' followed by another check.
        Try
        While True
            Try
                Dim objSchApp As Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler
                Dim dtScanDateTime As Date
                Dim nStaus As Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus
                Dim strError As String
                ' A new scheduler object is made on each pass and its reference is released at the
                ' end of the pass.
                objSchApp = New Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler()
                'checking last backup time fro history backup maintenence table
                If (IsDate(m_strLastDate)) Then
                    If (objSchApp.IsTodayBackupDone() = False) Then
                        m_bScanned = False
                    Else
                        m_bScanned = True
                    End If

                End If
                dtScanDateTime = objSchApp.GetScanDateTime()
                If (IsDate(dtScanDateTime)) Then
                    ' The minutes since the scan time are wrapped into 0 to 1440, so the window
                    ' works across midnight. For a scan at 23:58 and now 00:03 this gives -1435 +
                    ' 1440 = 5, which is within 10 and runs. For a scan at 10:00 and now 09:55 it
                    ' gives 1435, so nothing runs.
                    If ((Now.TimeOfDay - dtScanDateTime.TimeOfDay).TotalMinutes + 1440) Mod 1440 <= 10 _
                        And m_bScanned = False Then
                        EventLog.WriteEntry("EStockSchedular Log", "Data Backup Maintenance - Current Date: " & CStr(Now.Date) & " Last Backup Date: " & CStr(m_strLastDate), EventLogEntryType.Information)
                        strError = String.Empty
                        ' strError starts empty, and its text is appended to the failure entries
                        ' below.
                        nStaus = objSchApp.ExecuteAllMaintenanceTask(strError)
                        If nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS Then
                            EventLog.WriteEntry("EStockSchedular Log", "Data Backup Maintenance success", EventLogEntryType.Information)
                            m_strLastDate = Now.Date
                            m_bScanned = True
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            ' The flag is set before the backup time is stored. If this call
                            ' throws, the handler below logs it and waits, and the next pass
                            ' rereads IsTodayBackupDone.
                            objSchApp.UpdateLastBackupTime()
                            EventLog.WriteEntry("EStockSchedular Log", "Thread going to sleep...", EventLogEntryType.Information)
                            Thread.Sleep(300000)

                        ElseIf nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.BACKUP_FAILED Then
                            ' Each failure branch clears the flag and waits five minutes. If the
                            ' next pass still falls inside the ten-minute window, the tasks are
                            ' tried again.
                            EventLog.WriteEntry("EStockSchedular Log", "Maintenance Task, Backup Failed - " & strError, EventLogEntryType.Information)
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            m_bScanned = False
                            Thread.Sleep(300000)

                        ElseIf nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.UpdateItemPerLocRank_FAILED Then
                            EventLog.WriteEntry("EStockSchedular Log", "Maintenance Task, Update Item Per Loc Rank Failed - " & strError, EventLogEntryType.Information)
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            m_bScanned = False
                            Thread.Sleep(300000)
                            ''SupplyRank failed
                        ElseIf nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.UpdateSupplyRank_FAILED Then
                            EventLog.WriteEntry("EStockSchedular Log", "Maintenance Task, Update Item Rank Failed - " & strError, EventLogEntryType.Information)
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            m_bScanned = False
                            Thread.Sleep(300000)
                            ''''SupplyRankPerLoc failed
                        ElseIf nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.UpdateSupplyLocRank_FAILED Then
                            EventLog.WriteEntry("EStockSchedular Log", "Maintenance Task, Update Location Rank Failed - " & strError, EventLogEntryType.Information)
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            m_bScanned = False
                            Thread.Sleep(300000)
                        ElseIf nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.GenerateHist_FAILED Then
                            EventLog.WriteEntry("EStockSchedular Log", "Maintenance Task, Generate history Table Failed - " & strError, EventLogEntryType.Information)
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            m_bScanned = False
                            Thread.Sleep(300000)
                        ElseIf nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.CREATE_FOLDER_FAILED Then
                            EventLog.WriteEntry("EStockSchedular Log", "Database Backup Failed - Cannot create backup folder", EventLogEntryType.Information)
                            strError = Nothing
                            nStaus = Chronos.EStockCard.ClsLibraryEStockCardService.clsEStockScheduler.MaintenanceTaskStatus.SUCCESS
                            m_bScanned = False
                            Thread.Sleep(300000)
                        Else
                            ' Any other status is not logged; like the failures, it clears the
                            ' flag and waits.
                            m_bScanned = False
                            Thread.Sleep(300000)

                        End If
                    Else
                        ' Reached outside the window or when the tasks already count as done.
                        ' Clearing the flag here is overridden on the next pass, which rereads
                        ' IsTodayBackupDone.
                        m_bScanned = False
                        Thread.Sleep(300000)

                    End If
                End If

                objSchApp = Nothing
            Catch ex As Exception When Not TypeOf ex Is ThreadInterruptedException
                EventLog.WriteEntry("EStockSchedular Log", "Run Exception" + ex.Message, EventLogEntryType.Information)
                ' Waiting here keeps a repeating fault from writing entries back to back. An
                ' interrupt during this wait ends the worker through the outer handler.
                Thread.Sleep(300000)

            End Try
        End While
        Catch ex As ThreadInterruptedException
        End Try

    End Sub

End Class
