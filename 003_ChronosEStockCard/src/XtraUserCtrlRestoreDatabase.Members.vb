Partial Public Class XtraUserCtrlRestoreDatabase

    ''' <summary>Format of a backup file's date and time in the file list.</summary>
    Private ReadOnly Property DateTimeFormatString As String
        Get
            Return g_DateFormat & " HH:mm:ss"
        End Get
    End Property

End Class
