Option Strict On
Option Explicit On

Namespace My.Resources

    ' Messages of the sales report data set (SalesReportScheme). The texts are in ResDesign.resx.
    Friend NotInheritable Class ResDesign

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.ResDesign", GetType(ResDesign).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_002() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_002", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_003() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_003", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_130() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_130", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_131() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_131", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_132() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_132", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_254() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_254", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_255() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_255", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_507() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_507", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_508() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_508", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_509() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_509", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_510() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_510", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_511() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_511", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_512() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_512", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_513() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_513", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_514() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_514", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_515() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_515", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_516() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_516", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_517() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_517", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_518() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_518", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_519() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_519", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_520() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_520", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_521() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_521", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_522() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_522", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_523() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_523", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_524() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_524", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property Strings_SQL_525() As String
            Get
                Return ResourceManager.GetString("Strings_SQL_525", Nothing)
            End Get
        End Property

    End Class
End Namespace
