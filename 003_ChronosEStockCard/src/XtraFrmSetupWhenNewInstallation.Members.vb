' The basic system settings the new-installation wizard shows on its system page and saves:
' the connection the currency list is read through, the base currency, its symbol and the
' decimal places of quantities and amounts.
Partial Public Class XtraFrmSetupWhenNewInstallation

    Private ReadOnly Property g_pclBasic As BasicSystemSetting
        Get
            Return BasicSystemSetting.Instance
        End Get
    End Property

    Private NotInheritable Class BasicSystemSetting
        Public Shared ReadOnly Instance As New BasicSystemSetting

        Public ReadOnly Property BasicSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        ''' <summary>The base currency code (empty until one is chosen).</summary>
        Public Property Currency As String
            Get
                Return If(g_BaseCurrency, String.Empty)
            End Get
            Set(ByVal value As String)
                g_BaseCurrency = value
            End Set
        End Property

        ''' <summary>The currency symbol typed in by hand (empty: the culture's own symbol is used).</summary>
        Public Property CurrencySymbol As String = String.Empty

        Public ReadOnly Property DecPlaces As Integer
            Get
                Return My.Settings.decimalallowed
            End Get
        End Property

        Public ReadOnly Property AmtDecPlaces As Integer
            Get
                Return My.Settings.CurrencyPlaces
            End Get
        End Property
    End Class

End Class
