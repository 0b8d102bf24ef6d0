Imports System.IO

Partial Public Class XtraUserCtrlSampleDBInstall

    ''' <summary>Folder the sample list and the sample databases are downloaded to (under the user's local application data).</summary>
    Private Shared ReadOnly Property c_DATAPATH As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), My.Application.Info.CompanyName, My.Application.Info.ProductName, "Data")
        End Get
    End Property

    ''' <summary>Folder the current database is backed up to before a sample replaces it: the sample folder.</summary>
    Private Shared ReadOnly Property BackupDir As String
        Get
            Return c_DATAPATH
        End Get
    End Property

    ''' <summary>Node of the sample list (Databases/...) that lists the samples of this database version.</summary>
    Private Const c_databaseversion As String = "eStockCard3"

    ''' <summary>Windows service of the program's database server, which must exist to restore a sample.</summary>
    Private Shared ReadOnly Property c_SQLSERVICENAME As String
        Get
            Return g_strServiceName
        End Get
    End Property

    ''' <summary>The database server's service name as installed by default.</summary>
    Private Const c_DEFAULTSQLSERVICENAME As String = "MSSQL$ESTOCKCARD3"

    ''' <summary>Services that use the database, stopped while a sample is restored: the scheduler and the alert service.</summary>
    Private Const c_DBSERVICENAME As String = "ChreStock3MainSvr"
    Private Const c_REPORTINGNAME As String = "ChreStock3AlertSvr"

    ''' <summary>The company database a sample replaces.</summary>
    Private ReadOnly Property ConnectionMgr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Kinds of progress line; Step lines are shown in lblDownload, Warning and Success lines in lblStatus.</summary>
    Private NotInheritable Class InfoLine
        Public Const NormalLine As String = "Normal"
        Public Const [Step] As String = "Step"
        Public Const Success As String = "Success"
        Public Const Warning As String = "Warning"
    End Class

    ''' <summary>True when this PC has a working network connection, needed to download the samples.</summary>
    Private Function IsInternetConnectionAvailable() As Boolean
        Return System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
    End Function

End Class
