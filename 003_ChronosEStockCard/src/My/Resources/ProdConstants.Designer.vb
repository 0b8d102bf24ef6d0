Option Strict On
Option Explicit On

' Product column names and formats that XtraUserctrlGC reads as Resources.ProdConstants.My.Resources.<name>:
' the code reaches Resources through the System import, so they live under System.Resources.
' The texts are in ProdConstants.resx.
Namespace Global.System.Resources.ProdConstants.My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.ProdConstants", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property rsProdAmount() As String
            Get
                Return ResourceManager.GetString("rsProdAmount", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdCurrencyFormat() As String
            Get
                Return ResourceManager.GetString("rsProdCurrencyFormat", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdItemClass() As String
            Get
                Return ResourceManager.GetString("rsProdItemClass", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdItemClassCodeDesc() As String
            Get
                Return ResourceManager.GetString("rsProdItemClassCodeDesc", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdItemCode() As String
            Get
                Return ResourceManager.GetString("rsProdItemCode", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdQty() As String
            Get
                Return ResourceManager.GetString("rsProdQty", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdSTQuantity() As String
            Get
                Return ResourceManager.GetString("rsProdSTQuantity", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdSalePrice() As String
            Get
                Return ResourceManager.GetString("rsProdSalePrice", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdSalesSummaryReportDetailsRemark() As String
            Get
                Return ResourceManager.GetString("rsProdSalesSummaryReportDetailsRemark", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdSalesSummaryReportRemark() As String
            Get
                Return ResourceManager.GetString("rsProdSalesSummaryReportRemark", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdTotalCurrencyFormat() As String
            Get
                Return ResourceManager.GetString("rsProdTotalCurrencyFormat", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdTotalOnHandCost() As String
            Get
                Return ResourceManager.GetString("rsProdTotalOnHandCost", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdTransferNo() As String
            Get
                Return ResourceManager.GetString("rsProdTransferNo", Nothing)
            End Get
        End Property

        Friend ReadOnly Property rsProdUnitCost() As String
            Get
                Return ResourceManager.GetString("rsProdUnitCost", Nothing)
            End Get
        End Property

    End Module
End Namespace
