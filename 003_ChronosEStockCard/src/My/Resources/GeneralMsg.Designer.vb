Option Strict On
Option Explicit On

Namespace My.Resources

    ' Column caption of the sales order list. The texts are in GeneralMsg.resx.
    Friend NotInheritable Class GeneralMsg

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.GeneralMsg", GetType(GeneralMsg).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property COLUMN_TXNID() As String
            Get
                Return ResourceManager.GetString("COLUMN_TXNID", Nothing)
            End Get
        End Property

    End Class
End Namespace
