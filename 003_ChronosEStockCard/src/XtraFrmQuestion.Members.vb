' The session the upgrade question reads: whether the copy runs in the reduced mode after its
' trial, the main window it re-skins and the edition limits it rebuilds after an upgrade.
Partial Public Class XtraFrmQuestion

    Private Shared ReadOnly Property gobjMain As UpgradeSession
        Get
            Return UpgradeSession.Instance
        End Get
    End Property

    Private NotInheritable Class UpgradeSession
        Public Shared ReadOnly Instance As New UpgradeSession

        ''' <summary>True while the trial or licence is over (the reduced mode the login set).</summary>
        Public ReadOnly Property g_bTrialLimit As Boolean
            Get
                Return g_IsEvalutionPeriodExpired
            End Get
        End Property

        Public ReadOnly Property mgr As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public Property objProductEdition As ProductEditionLimitControl
            Get
                Return g_ProductArray
            End Get
            Set(ByVal value As ProductEditionLimitControl)
                g_ProductArray = value
            End Set
        End Property
    End Class

End Class
