Partial Public Class XtraFrmDataTask

    ''' <summary>Start time of the backup plan when none is chosen: midnight.</summary>
    Private Const DEFAULT_TIME As Date = #12:00:00 AM#

    ''' <summary>Start time of the backup plan: the stored plan's (glb), or the one last chosen in this session.</summary>
    Private Shared Property gInitTime As Object
        Get
            Return glb.INI_DB_START_TIME
        End Get
        Set(ByVal value As Object)
            glb.INI_DB_START_TIME = value
        End Set
    End Property

    ''' <summary>StatusID of the automatic backup plan's row in tb_LogMethod (1: the plan in force).</summary>
    Private Const gStatus As Integer = 1

End Class
