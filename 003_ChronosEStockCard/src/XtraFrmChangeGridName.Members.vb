' What the price-label caption dialog reads and nobody declared: the database, the company the
' labels belong to and where the user's layouts of it are kept.
Partial Public Class XtraFrmChangeGridName

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private LayoutPadding As Integer = 2

    Private ReadOnly Property DBECON As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company whose price labels are edited (the labels' key in the SQL).</summary>
    Private ReadOnly Property PrefixPriFlt As String
        Get
            Return CStr(g_CompanyID)
        End Get
    End Property

    Private Sub SaveGridConfiguration(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As String)
        MasterDataLayout.SaveGrid(view, Me.Name & "." & key, userID, company)
    End Sub

    ''' <summary>Puts back the user's columns of the caption grid.</summary>
    Private Sub SetGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As String)
        MasterDataLayout.LoadGrid(view, Me.Name & "." & key, userID, company)
    End Sub

    Private Sub UpdateGridConfiguration(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As String)
        MasterDataLayout.LoadGrid(view, Me.Name & "." & key, userID, company)
    End Sub

    Private Sub XtraFormLayoutSave(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As String)
        MasterDataLayout.Save(layout, Me.Name & "." & key, userID, company)
    End Sub

    Private Function XtraFormLayoutRestore(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As String) As Boolean
        Return MasterDataLayout.Load(layout, Me.Name & "." & key, userID, company)
    End Function

End Class
