' What the column-caption dialog reads and nobody declared: the database and company, the screen
' keys and where the user's layouts of it are kept.
Partial Public Class XtraFrmEditColumnName

    Private Const SCREEN_LABEL_SETTING As String = "LabelSetting"
    Private Const SCREEN_INVENTORY_REVALUATION As String = "InventoryRevaluation"
    Private Const SCREEN_INVENTORY_REVALUATION1 As String = "InventoryRevaluation1"
    Private Const PROFILE_LANG_ENG As String = "English"
    ''' <summary>The padding the layout gets on its first load.</summary>
    Private PaddingSize As Integer = 2

    Private ReadOnly Property DBAccess As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property CompanyCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The text with each apostrophe doubled, for a value inside quotes.</summary>
    Private Shared Function FormatSQLValue(ByVal value As String) As String
        Return FixQuote(value)
    End Function

    Private Function LoadAP(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, Me.Name & "." & key, userID, company)
    End Function

    Private Sub SaveAP(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, Me.Name & "." & key, userID, company)
    End Sub

    ''' <summary>Puts back the user's columns of the caption grid.</summary>
    Private Sub LoadGV(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.LoadGrid(view, Me.Name & "." & key, userID, company)
    End Sub

    Private Sub LoadGVLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.LoadGrid(view, Me.Name & "." & key, userID, company)
    End Sub

    Private Sub SaveGVLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.SaveGrid(view, Me.Name & "." & key, userID, company)
    End Sub

End Class
