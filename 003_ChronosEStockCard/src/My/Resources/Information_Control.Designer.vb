Option Strict On
Option Explicit On

Namespace My.Resources

    ' Column captions of the goods receiving list. The texts are in Information_Control.resx.
    Friend NotInheritable Class Information_Control

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.Information_Control", GetType(Information_Control).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property String26() As String
            Get
                Return ResourceManager.GetString("String26", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property String27() As String
            Get
                Return ResourceManager.GetString("String27", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property String43() As String
            Get
                Return ResourceManager.GetString("String43", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property String45() As String
            Get
                Return ResourceManager.GetString("String45", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property String75() As String
            Get
                Return ResourceManager.GetString("String75", Nothing)
            End Get
        End Property

    End Class
End Namespace
