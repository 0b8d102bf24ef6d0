Option Strict On
Option Explicit On

Namespace My.Resources

    ' The base name of the chart texts (XtraChartsLocalizer). The texts are in eStockCardResources.resx.
    Friend NotInheritable Class eStockCardResources

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.eStockCardResources", GetType(eStockCardResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property SubDivision_Name() As String
            Get
                Return ResourceManager.GetString("SubDivision_Name", Nothing)
            End Get
        End Property

    End Class
End Namespace
