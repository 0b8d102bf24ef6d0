Namespace Global.Chronos

    ''' <summary>
    ''' Display formats of the program's numbers as the purchase order screen reads them: amounts
    ''' with the currency's decimals, quantities with the quantity decimals.
    ''' </summary>
    Public NotInheritable Class K

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property GetDefaultDecimalPlaceFm As String
            Get
                Return "N" & Globals.g_CurrencyPlace
            End Get
        End Property

        Public Shared ReadOnly Property GetDefaultDecimalPlaceFqm As String
            Get
                Return "N" & Globals.g_DecimalPlace
            End Get
        End Property

    End Class

End Namespace
