' Base of the report query class clsReports (its pieces read MyBase.SQLAdapterTimeOut and MyBase.ev):
' the command timeout the report adapters run with, and the flag a failed report query sets. The
' report screens clear the flag before a report and read it after (GlobalVariable.ev) to tell a
' failed query from an empty result.
Public Class clsReportsBase

    Public Shared ReadOnly Property SQLAdapterTimeOut As Integer
        Get
            Return g_CommandTimeout
        End Get
    End Property

    Public Shared Property ev As Boolean
        Get
            Return GlobalVariable.ev
        End Get
        Set(ByVal value As Boolean)
            GlobalVariable.ev = value
        End Set
    End Property

End Class
