' Handles column changes on a child report GridView, for column width changes and for column drops
' after a drag. Each handler passes the sending view to SaveGridLayout with a key of
' m_strReportType joined to a GetString result, plus the current user's ID and the connection
' string. The two handlers pass different GetString arguments.
Imports eStockCard3.FuncLib
Imports StringEncoding.EncodedStrings
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Added:2010/01/05"
#End Region
#Region "Added:2010/01/29"
    ''' <summary>
    ''' Purpose    : Report用:修改報表欄位寬度
    ''' Created    : 2010/01/29
    ''' </summary>
    Public Sub HandleReportChildDoColumnWidthChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ColumnEventArgs)
        ' Events raised by any other kind of view are ignored.
        If TypeOf sender Is DevExpress.XtraGrid.Views.Grid.GridView Then
            '不更新 用予Custom欄位寬度儲存
            SaveGridLayout(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), m_strReportType & GetString(1979088), CurrentEstockCardUser.UserID, ConnectionString)
        End If
    End Sub
#End Region
#Region "Added:2010/02/03"
    ''' <summary>
    ''' Purpose    : Report用:修改報表欄位順序
    ''' Created    : 2010/02/03
    ''' </summary>
    Public Sub HandleReportChildDoDragDrop(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.DragObjectDropEventArgs)

        ' Both checks must pass: a drop of any other drag object, or a sender that is not a
        ' GridView, saves nothing.
        If TypeOf e.DragObject Is DevExpress.XtraGrid.Columns.GridColumn AndAlso TypeOf sender Is DevExpress.XtraGrid.Views.Grid.GridView Then
            SaveGridLayout(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView), m_strReportType & GetString(1979104), CurrentEstockCardUser.UserID, ConnectionString)
        End If
    End Sub
#End Region
End Class
