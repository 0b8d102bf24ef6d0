Option Strict On
Option Explicit On

Namespace My.Resources

    ' Customer column names the packing list reads (XtraFrmPackList). The texts are in Item0.resx.
    Friend NotInheritable Class Item0

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.Item0", GetType(Item0).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_Address1() As String
            Get
                Return ResourceManager.GetString("cBilling_Address1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_Address2() As String
            Get
                Return ResourceManager.GetString("cBilling_Address2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_Address3() As String
            Get
                Return ResourceManager.GetString("cBilling_Address3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_Address4() As String
            Get
                Return ResourceManager.GetString("cBilling_Address4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_City() As String
            Get
                Return ResourceManager.GetString("cBilling_City", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_Country() As String
            Get
                Return ResourceManager.GetString("cBilling_Country", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_PostCode() As String
            Get
                Return ResourceManager.GetString("cBilling_PostCode", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cBilling_State() As String
            Get
                Return ResourceManager.GetString("cBilling_State", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cContact() As String
            Get
                Return ResourceManager.GetString("cContact", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cCurrCode() As String
            Get
                Return ResourceManager.GetString("cCurrCode", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_() As String
            Get
                Return ResourceManager.GetString("cDelivery_", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Address1() As String
            Get
                Return ResourceManager.GetString("cDelivery_Address1", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Address2() As String
            Get
                Return ResourceManager.GetString("cDelivery_Address2", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Address3() As String
            Get
                Return ResourceManager.GetString("cDelivery_Address3", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Address4() As String
            Get
                Return ResourceManager.GetString("cDelivery_Address4", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_City() As String
            Get
                Return ResourceManager.GetString("cDelivery_City", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Contact() As String
            Get
                Return ResourceManager.GetString("cDelivery_Contact", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Country() As String
            Get
                Return ResourceManager.GetString("cDelivery_Country", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_PostCode() As String
            Get
                Return ResourceManager.GetString("cDelivery_PostCode", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_State() As String
            Get
                Return ResourceManager.GetString("cDelivery_State", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cDelivery_Tel() As String
            Get
                Return ResourceManager.GetString("cDelivery_Tel", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cFax() As String
            Get
                Return ResourceManager.GetString("cFax", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cSalesID() As String
            Get
                Return ResourceManager.GetString("cSalesID", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cTel() As String
            Get
                Return ResourceManager.GetString("cTel", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property cTerm() As String
            Get
                Return ResourceManager.GetString("cTerm", Nothing)
            End Get
        End Property

    End Class
End Namespace
