' What the price screen reads and nobody declared: the logged-in user and the session, the
' user's columns of the price grid, and the shared settings of its currency lookup.
Partial Public Class XtraFrmProductPrice

    Private ReadOnly Property User As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' The session and the price grid's helpers as the screen names them (it reads the database
    ''' and company through this name too).
    ''' </summary>
    Private NotInheritable Class GlobalVariable
        Public Shared ReadOnly Property gcon As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property

        Public Shared ReadOnly Property gintCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        Public Shared ReadOnly Property eStock As XtraFrmMain
            Get
                Return g_MainForm
            End Get
        End Property

        Public Shared ReadOnly Property gstrdefaultCurrencyCode As String
            Get
                Return g_BaseCurrency
            End Get
        End Property

        ''' <summary>Display format of quantities and unit prices.</summary>
        Public Shared ReadOnly Property gcslueQtyFiguresFormat As String
            Get
                Return g_UnitPrice
            End Get
        End Property

        ''' <summary>The screen's titles in the user's language.</summary>
        Public Shared ReadOnly _ClsLocalize As New TitleLocalizer

        ''' <summary>Keeps the user's columns of the grid (shown, position, width).</summary>
        Public Shared Sub SaveGridColumnSetting(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.SaveGrid(view, "XtraFrmProductPrice." & key, userID, company)
        End Sub

        ''' <summary>Puts back the user's columns of the grid.</summary>
        Public Shared Sub LoadGridColumnSetting(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            MasterDataLayout.LoadGrid(view, "XtraFrmProductPrice." & key, userID, company)
        End Sub

        ''' <summary>
        ''' The currency lookup's shared settings: nothing shown for no currency, the list opens as
        ''' the user types and has a filter row, its columns fitted to their text.
        ''' </summary>
        Public Shared Sub SetCurrencyLookup(ByVal lookup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit)
            lookup.NullText = String.Empty
            lookup.ImmediatePopup = True
            lookup.View.OptionsView.ShowAutoFilterRow = True
            lookup.View.BestFitColumns()
        End Sub

        ''' <summary>
        ''' The prices can be edited by a logged-in user; with nobody logged in the grid is
        ''' read-only.
        ''' </summary>
        Public Shared Sub ApplyGridAccessRight(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
            view.OptionsBehavior.Editable = g_CurrentUser IsNot Nothing AndAlso Not String.IsNullOrEmpty(userID)
        End Sub
    End Class

    ''' <summary>A title's text in the user's language: the program's text of that name, or the name itself.</summary>
    Private NotInheritable Class TitleLocalizer
        Public Function GetLocalizeText(ByVal key As String) As String
            Dim text As String = My.Resources.ResourceManager.GetString(key)
            Return If(String.IsNullOrEmpty(text), key, text)
        End Function
    End Class

End Class
