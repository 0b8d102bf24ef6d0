' Members the report grid window reads and no piece declares: where it keeps the form and grid layouts
' per user (the company's layout files, UserLayoutFile), the print preview of the grid (modGeneral's),
' and the formats and names of the columns it formats.
Partial Public Class XtraFrmReportSub

    ''' <summary>The database the layouts belong to; the layouts are kept per company.</summary>
    Private ReadOnly Property ConnectionString As String
        Get
            Return g_DbConnection.DBConnectionString
        End Get
    End Property

    Private Sub SaveFormsLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal connString As String)
        UserLayoutFile.Save(layout, key, userID, g_CompanyID)
    End Sub

    Private Function LoadFormsLayout(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As String, ByVal connString As String) As Boolean
        Return UserLayoutFile.Restore(layout, key, userID, g_CompanyID)
    End Function

    Private Sub SaveGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal connString As String)
        UserLayoutFile.Save(view, key, userID, g_CompanyID)
    End Sub

    ''' <summary>The item-select report's own grid layout, kept under its own key.</summary>
    Private Sub SaveGridLayoutSub(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal connString As String)
        UserLayoutFile.Save(view, key, userID, g_CompanyID)
    End Sub

    Private Sub LoadGridLayout(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As String, ByVal connString As String)
        UserLayoutFile.Restore(view, key, userID, g_CompanyID)
    End Sub

    Private Sub DisplayPrintPreview(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal strTitle As String, ByVal strReportType As String, ByVal printDetail As Boolean, ByVal printAll As Boolean)
        modGeneral.ShowGridPrintPreview(grid, strTitle, strReportType, printDetail, printAll)
    End Sub

    Private ReadOnly Property PaddingSetting As Integer
        Get
            Return gLayoutPadding
        End Get
    End Property

    Private ReadOnly Property CurrFormat As String
        Get
            Return g_CurrencyPrice
        End Get
    End Property

    Private ReadOnly Property Currency_Format As String
        Get
            Return g_CurrencyPrice
        End Get
    End Property

    Private ReadOnly Property Date_Format As String
        Get
            Return g_DateFormat
        End Get
    End Property

    ''' <summary>The detail table's quantity column of the item-select report (whole numbers).</summary>
    Private Const DetailQtyFieldName As String = "Qty"

End Class
