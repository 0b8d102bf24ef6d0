' What the pick-list dialog reads and nobody declared: the database and company, its column
' captions, and where the user's layout and filters of it are kept.
Partial Public Class XtraFrmAddRemoveList

    Private ReadOnly Property DbConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property CompnyCode As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The padding the layout gets on its first load.</summary>
    Private GLB_LAYOUT_Padding As Integer = 2

    ''' <summary>The captions of the item and unit columns.</summary>
    Private NotInheritable Class CaptionEstockCard
        Public Const ITMNUM As String = "Item Code"
        Public Const ITMDESC As String = "Item Description"
        Public Const UOMCODE As String = "UOM"
        Public Const CNVFCT As String = "Conversion"
    End Class

    Private Shared Function GetCaption(ByVal caption As String) As String
        Return caption
    End Function

    ''' <summary>A value as a quoted literal for a DataTable filter.</summary>
    Private Shared Function PrepareStr(ByVal value As String) As String
        Return QuotedStr(value)
    End Function

    ''' <summary>Puts back the columns the user kept for this list.</summary>
    Private Sub ApplyStoreBookmark(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.LoadGrid(view, Me.Name & "." & key & "." & view.Name, userID, company)
    End Sub

    ''' <summary>Puts back the filter the user kept for this list.</summary>
    Private Sub ApplyFilterBookmark(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        Dim file As String = FilterFile(view, key, userID, company)
        If IO.File.Exists(file) Then view.ActiveFilterString = IO.File.ReadAllText(file)
    End Sub

    ''' <summary>Keeps the list's columns and filter.</summary>
    Private Sub PersistFilter(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.SaveGrid(view, Me.Name & "." & key & "." & view.Name, userID, company)
        IO.File.WriteAllText(FilterFile(view, key, userID, company), If(view.ActiveFilterString, String.Empty))
    End Sub

    Private Function FilterFile(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal company As Integer) As String
        Return IO.Path.Combine(Application.LocalUserAppDataPath, Me.Name & "." & key & "." & view.Name & "_" & userID & "_" & company & ".filter")
    End Function

    Private Function ApplyPersistence(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer) As Boolean
        Return MasterDataLayout.Load(layout, key, userID, company)
    End Function

    Private Sub PersistLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        MasterDataLayout.Save(layout, key, userID, company)
    End Sub

End Class
