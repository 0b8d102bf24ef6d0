Option Strict On
Option Explicit On

Namespace My.Resources

    ' SQL keywords and the table name the stock reports use (clsReportsEstockCard). The texts are in ResourceSQLGen.resx.
    Friend NotInheritable Class ResourceSQLGen

        Private Sub New()
        End Sub

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Chronos.EStockCard.ResourceSQLGen", GetType(ResourceSQLGen).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property LIST_DISPLAY_TABLE() As String
            Get
                Return ResourceManager.GetString("LIST_DISPLAY_TABLE", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_AND() As String
            Get
                Return ResourceManager.GetString("SQL_AND", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_PARENTHESES_OPEN() As String
            Get
                Return ResourceManager.GetString("SQL_PARENTHESES_OPEN", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQL_WHERE() As String
            Get
                Return ResourceManager.GetString("SQL_WHERE", Nothing)
            End Get
        End Property

        Friend Shared ReadOnly Property SQLCONST_ITEMDESC() As String
            Get
                Return ResourceManager.GetString("SQLCONST_ITEMDESC", Nothing)
            End Get
        End Property

    End Class
End Namespace
