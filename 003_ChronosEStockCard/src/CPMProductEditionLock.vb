''' <summary>
''' The licence gate of the features a copy in reduced mode may not open (alerts, stock transfer):
''' while the login found the licence invalid or the trial or subscription over
''' (g_IsEvalutionPeriodExpired), it offers the upgrade and lets the feature open only when an
''' activation made there succeeded.
''' </summary>
Public Class CPMProductEditionLock

    Public Function CheckandCallUpgradeDialog() As Boolean
        If Not g_IsEvalutionPeriodExpired Then Return True
        ' ShowUpgrade returns True when the upgrade was cancelled or failed.
        Return Not XtraFrmQuestion.ShowUpgrade()
    End Function

End Class
