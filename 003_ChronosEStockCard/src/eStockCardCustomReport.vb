' The custom report library's shared state as the report queries read it
' (EStockCardCustomReport.CommandTimeOutValue, EStockCardCustomReport.dbErr): the command timeout and
' the flag a failed report query sets, the same ones clsReports uses.
Namespace Global.eStockCardCustomReport

    Public Module EStockCardCustomReport

        Public ReadOnly Property CommandTimeOutValue As Integer
            Get
                Return Chronos.EStockCard.clsReportsBase.SQLAdapterTimeOut
            End Get
        End Property

        Public Property dbErr As Boolean
            Get
                Return Chronos.EStockCard.clsReportsBase.ev
            End Get
            Set(ByVal value As Boolean)
                Chronos.EStockCard.clsReportsBase.ev = value
            End Set
        End Property

    End Module

End Namespace
