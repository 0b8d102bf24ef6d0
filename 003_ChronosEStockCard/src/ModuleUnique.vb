' The session the picking screen reads under the name ModuleUnique (Global.ModuleUnique in its
' pieces): the connection, the logged-in user, the main window, and the user's saved layouts of a
' screen's fields and grids.
Namespace Global

    Public NotInheritable Class ModuleUnique

        Private Shared ReadOnly m_Instance As New ModuleUnique

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property GetInstance As ModuleUnique
            Get
                Return m_Instance
            End Get
        End Property

        Public ReadOnly Property DBConnection As Chronos.EStockCard.clsMigrationTools.DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public ReadOnly Property GetCurrentLoggedInUser As Chronos.EStockCard.ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property

        ''' <summary>The logged-in user's company, which a saved layout belongs to.</summary>
        Public ReadOnly Property GetCurrentLoggedInUseCtx As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public ReadOnly Property MainForm As Chronos.EStockCard.XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        ''' <summary>Applies the user's saved field layout of a screen.</summary>
        Public Sub InitFormDisplayInfoEx(ByVal layout As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            Chronos.EStockCard.UserLayoutFile.Restore(layout, key, userID, company)
        End Sub

        ''' <summary>Applies the user's saved columns of a grid.</summary>
        Public Sub InitGridViewEx(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            Chronos.EStockCard.UserLayoutFile.Restore(view, key, userID, company)
        End Sub

    End Class

End Namespace
