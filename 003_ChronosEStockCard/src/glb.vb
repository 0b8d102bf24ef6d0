Imports System.Data.SqlClient

''' <summary>
''' The database server and backup settings the data task wizard (XtraFrmDataTask) works with: the
''' local instance, the services stopped around a restore, and the automatic backup plan. The plan
''' is the row the wizard writes to tb_LogMethod (AutomaticType = 1), which the scheduler service
''' reads; until the wizard sets them in this session, the INI_DB_* values are read from it.
''' </summary>
Public NotInheritable Class glb

    Private Sub New()
    End Sub

    ''' <summary>Name of the program's SQL Server instance on this machine.</summary>
    Public Const DBMS_INSTANCE_NAME As String = "ESTOCKCARD3"

    ''' <summary>Windows service of the program's database server.</summary>
    Public Shared ReadOnly Property SRV_NAME_ChronosSQLService As String
        Get
            Return g_strServiceName
        End Get
    End Property

    ''' <summary>Windows service that carries out the backup plan (005, installed as ChreStock3MainSvr).</summary>
    Public Const SRV_NAME_ChronosWorker As String = "ChreStock3MainSvr"

    Private Shared m_DataDirectory As String
    Private Shared m_AutoBackupPlan As String
    Private Shared m_StartTime As Object
    Private Shared m_StartTimeRead As Boolean

    ''' <summary>Folder the backups go to.</summary>
    Public Shared Property INI_DB_DATA_DIRECTORY As String
        Get
            If m_DataDirectory Is Nothing Then ReadStoredPlan()
            Return m_DataDirectory
        End Get
        Set(ByVal value As String)
            m_DataDirectory = value
        End Set
    End Property

    ''' <summary>Backup plan: "0" daily, "1" weekly, "2" monthly; empty when none is stored.</summary>
    Public Shared Property INI_DB_AUTO_BACKUP_PLAN As String
        Get
            If m_AutoBackupPlan Is Nothing Then ReadStoredPlan()
            Return m_AutoBackupPlan
        End Get
        Set(ByVal value As String)
            m_AutoBackupPlan = value
        End Set
    End Property

    ''' <summary>Time of day the plan starts (the data task's gInitTime); Nothing when none is stored.</summary>
    Public Shared Property INI_DB_START_TIME As Object
        Get
            If Not m_StartTimeRead Then ReadStoredPlan()
            Return m_StartTime
        End Get
        Set(ByVal value As Object)
            m_StartTime = value
            m_StartTimeRead = True
        End Set
    End Property

    ''' <summary>
    ''' Reads the stored automatic plan (the first by StatusID, as the scheduler does). No plan, or no
    ''' database, gives empty values.
    ''' </summary>
    Private Shared Sub ReadStoredPlan()
        Dim directory As String = String.Empty
        Dim plan As String = String.Empty
        Dim startTime As Object = Nothing
        Try
            If g_DbConnection IsNot Nothing Then
                Using conn As New SqlConnection(g_DbConnection.DBConnectionString)
                    conn.Open()
                    Using cmd As New SqlCommand("SELECT TOP 1 DestDirectory, AutomaticPlan, StartTime FROM tb_LogMethod WHERE AutomaticType = 1 ORDER BY StatusID", conn)
                        Using reader As SqlDataReader = cmd.ExecuteReader()
                            If reader.Read() Then
                                If Not reader.IsDBNull(0) Then directory = reader.GetString(0).Trim
                                If Not reader.IsDBNull(1) Then plan = reader.GetString(1).Trim
                                If Not reader.IsDBNull(2) Then startTime = CDate(reader.GetString(2))
                            End If
                        End Using
                    End Using
                End Using
            End If
        Catch ex As SqlException
        Catch ex As InvalidOperationException
        End Try
        If m_DataDirectory Is Nothing Then m_DataDirectory = directory
        If m_AutoBackupPlan Is Nothing Then m_AutoBackupPlan = plan
        If Not m_StartTimeRead Then m_StartTime = startTime
        m_StartTimeRead = True
    End Sub

End Class
