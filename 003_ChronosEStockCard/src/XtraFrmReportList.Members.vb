' Members the report list dialog reads and no piece declares: the logged-in user whose privileges
' decide which reports are listed and under whose id the choice is saved, the company, the folder the
' choices are kept in, and the text a report without privilege gets.
Partial Public Class XtraFrmReportList

    Private ReadOnly Property f_CurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property f_iCompID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property f_szCfgPath As String
        Get
            Return gUserProgramDataDef
        End Get
    End Property

    Private Const f_szNoPrivilege As String = "*NoPrivilege*"

End Class
