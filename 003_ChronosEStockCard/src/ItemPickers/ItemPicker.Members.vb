Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace Global.ItemPickers
    ' The column layout of the item pickers' drop-down grids, kept per user and company: restored
    ' when a picker is bound, saved when the user moves or resizes a column.
    Partial Module ItemPicker

        ''' <summary>The company the pickers' layouts are kept for.</summary>
        ReadOnly Property ChronosPersistence As Integer
            Get
                Return g_CompanyID
            End Get
        End Property

        ''' <summary>Applies the layout saved for this view name, user and company, if one was saved.</summary>
        Sub SetGridCustomization(ByVal view As GridView, ByVal viewName As String, ByVal userID As Object, ByVal company As Integer)
            UserLayoutFile.Restore(view, viewName, userID, company)
        End Sub

        Private Sub SaveGridCustomization(ByVal sender As Object)
            Dim view As GridView = TryCast(sender, GridView)
            If view Is Nothing OrElse g_CurrentUser Is Nothing Then Exit Sub
            UserLayoutFile.Save(view, view.Name, g_CurrentUser.UserID, ChronosPersistence)
        End Sub

        Sub DragObjectDrop(ByVal sender As Object, ByVal e As DragObjectDropEventArgs)
            SaveGridCustomization(sender)
        End Sub

        Sub ColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnEventArgs)
            SaveGridCustomization(sender)
        End Sub

    End Module
End Namespace
