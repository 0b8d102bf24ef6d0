Option Strict On
Option Explicit On

Namespace My.Resources

    ' Report remark text. The texts are in Language.resx.
    Friend NotInheritable Class Language

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.Language", GetType(Language).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property RPT_REMARK_SALES_INV() As String
            Get
                Return ResourceManager.GetString("RPT_REMARK_SALES_INV", Nothing)
            End Get
        End Property

    End Class
End Namespace
