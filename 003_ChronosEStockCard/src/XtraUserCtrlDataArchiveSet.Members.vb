Partial Public Class XtraUserCtrlDataArchiveSet

    ''' <summary>Windows service of the program's database server, which must run for the archive to be read.</summary>
    Private ReadOnly Property SQLServiceName As String
        Get
            Return g_strServiceName
        End Get
    End Property

    ''' <summary>The company database; the archive database is reached with a copy of its settings.</summary>
    Private ReadOnly Property DBsettingMain As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

End Class
