Partial Public Class XtraFrmDataTask

    ''' <summary>Start time of the backup plan when none is chosen: midnight.</summary>
    Private Const DEFAULT_TIME As Date = #12:00:00 AM#

    ''' <summary>Start time of the backup plan last chosen in this session (Nothing until one is).</summary>
    Private Shared gInitTime As Object

    ''' <summary>StatusID of the automatic backup plan's row in tb_LogMethod (1: the plan in force).</summary>
    Private Const gStatus As Integer = 1

End Class
