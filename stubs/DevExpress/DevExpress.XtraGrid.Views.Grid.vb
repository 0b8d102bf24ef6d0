' Plain stand-in for the DevExpress.XtraGrid.Views.Grid namespace: the table view, its options
' (held; those that matter are applied to the shown grid) and its cell events.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, repositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem)
            Me.RowHandle = rowHandle : Me.Column = column : Me.RepositoryItem = repositoryItem
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItem
    End Class
    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As DevExpress.Utils.AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
    End Class
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)

    Public Class CellMergeEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle1 As Integer, rowHandle2 As Integer, column As GridColumn)
            Me.RowHandle1 = rowHandle1 : Me.RowHandle2 = rowHandle2 : Me.Column = column
        End Sub
        Public ReadOnly Property RowHandle1 As Integer
        Public ReadOnly Property RowHandle2 As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property Merge As Boolean
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub CellMergeEventHandler(sender As Object, e As CellMergeEventArgs)

    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property RowAutoHeight As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property ShowFooter As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowGroupedColumns As Boolean
        Public Property ShowIndicator As Boolean = True
        Public Property AutoCalcPreviewLineCount As Boolean
        Public Property AllowCellMerge As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property AllowIncrementalSearch As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property AutoUpdateTotalSummary As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Public Class GridOptionsDetail
        Public Property AllowExpandEmptyDetails As Boolean
        Public Property ShowDetailTabs As Boolean = True
        Public Property SmartDetailHeight As Boolean
    End Class

    Public Class GridOptionsLayout
        Public Property LayoutVersion As String = ""
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public ReadOnly Property Columns As New OptionsColumnLayout()
    End Class
    Public Class OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property AddNewColumns As Boolean = True
        Public Property RemoveOldColumns As Boolean = True
        Public Property StoreLayout As Boolean = True
    End Class

    Public Class GridOptionsPrint
        Public Property AutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property ExpandAllDetails As Boolean
        Public Property PrintDetails As Boolean
        Public Property PrintFilterInfo As Boolean
        Public Property PrintPreview As Boolean
        Public Property SplitCellPreviewAcrossPages As Boolean
    End Class

    Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
        Public Property EnterMoveNextColumn As Boolean
    End Class

    ''' <summary>The view's appearances: held, not painted.</summary>
    Public Class GridViewAppearances
        Public ReadOnly Property ColumnFilterButton As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property ColumnFilterButtonActive As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Empty As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property EvenRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FilterCloseButton As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FilterPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FixedLine As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FocusedCell As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FocusedRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property FooterPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property GroupButton As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property GroupFooter As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property GroupPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property GroupRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property HeaderPanel As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property HideSelectionRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property HorzLine As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property OddRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Preview As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property Row As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property RowSeparator As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property SelectedRow As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property VertLine As New DevExpress.Utils.AppearanceObject()
    End Class

    ''' <summary>The table view the grid control shows.</summary>
    Public Class GridView
        Inherits ColumnView

        Public Sub New()
        End Sub
        Public Sub New(ownerGrid As GridControl)
            GridControl = ownerGrid
        End Sub

        Public ReadOnly Property OptionsView As New GridOptionsView()
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection()
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization()
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail()
        Public ReadOnly Property OptionsLayout As New GridOptionsLayout()
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint()
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation()
        Private _appearance As GridViewAppearances
        Public ReadOnly Property Appearance As GridViewAppearances
            Get
                If _appearance Is Nothing Then _appearance = CreateAppearances()
                Return _appearance
            End Get
        End Property
        Protected Overridable Function CreateAppearances() As GridViewAppearances
            Return New GridViewAppearances()
        End Function
        Public ReadOnly Property GroupSummary As New GridGroupSummaryItemCollection()
        Public Property GroupPanelText As String = ""
        Public Property GroupFooterShowMode As GroupFooterShowMode
        Public Property HorzScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property RowHeight As Integer = -1
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property DetailHeight As Integer = 350
        Public Property CustomizationFormBounds As Rectangle

        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CellMerge As CellMergeEventHandler
        Public Event ColumnWidthChanged As ColumnEventHandler

        Protected Overrides ReadOnly Property MultiSelect As Boolean
            Get
                Return OptionsSelection.MultiSelect
            End Get
        End Property

        ''' <summary>The editor for a cell: the column's, unless CustomRowCellEdit gives another.</summary>
        Friend Overrides Function GetCellEditor(rowHandle As Integer, column As GridColumn) As DevExpress.XtraEditors.Repository.RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, column, column.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function
        Friend Function GetCellStyle(rowHandle As Integer, column As GridColumn) As DevExpress.Utils.AppearanceObject
            ' Handlers start from a new, blank appearance here. In DevExpress, the appearance
            ' passed to RowCellStyle already holds the cell's computed style.
            Dim e As New RowCellStyleEventArgs(rowHandle, column, New DevExpress.Utils.AppearanceObject())
            RaiseEvent RowCellStyle(Me, e)
            Return e.Appearance
        End Function
        Friend Sub OnColumnWidthChanged(column As GridColumn)
            RaiseEvent ColumnWidthChanged(Me, New ColumnEventArgs(column))
        End Sub

        ''' <summary>What lies under a point of the grid control.</summary>
        Public Function CalcHitInfo(pt As Point) As ViewInfo.GridHitInfo
            Dim info As New ViewInfo.GridHitInfo()
            If GridControl IsNot Nothing Then GridControl.HitTest(pt, info)
            Return info
        End Function
        Public Function CalcHitInfo(x As Integer, y As Integer) As ViewInfo.GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Public Sub BestFitColumns()
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.BestFit()
        End Sub

        ''' <summary>The columns the rows are grouped by, in group order.</summary>
        Public ReadOnly Property GroupedColumns As IList(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.GroupIndex >= 0).OrderBy(Function(c) c.GroupIndex).ToList()
            End Get
        End Property

        Private _customization As Customization.CustomizationForm

        ''' <summary>The open column chooser, or Nothing.</summary>
        Public ReadOnly Property CustomizationForm As Customization.CustomizationForm
            Get
                Return If(_customization Is Nothing OrElse _customization.IsDisposed, Nothing, _customization)
            End Get
        End Property

        ''' <summary>Opens the column chooser: checking a column shows it, unchecking hides it.</summary>
        Public Sub ColumnsCustomization()
            If CustomizationForm Is Nothing Then _customization = New Customization.CustomizationForm(Me)
            _customization.Show()
            _customization.BringToFront()
        End Sub
        Public Sub DestroyCustomization()
            If CustomizationForm IsNot Nothing Then _customization.Close()
        End Sub

        ''' <summary>A visible column for each column of the given table.</summary>
        Public Overloads Sub PopulateColumns(table As DataTable)
            BeginUpdate()
            Columns.Clear()
            For Each dc As DataColumn In table.Columns
                Dim c As GridColumn = CreateColumn()
                c.FieldName = dc.ColumnName : c.Name = "col" & dc.ColumnName
                Columns.Add(c)
                c.Visible = True
            Next
            EndUpdate()
        End Sub

        ''' <summary>The stand-in shows no find panel and keeps no find text: there is nothing to hide or clear.</summary>
        Public Sub HideFindPanel()
        End Sub

        Public Sub UpdateTotalSummary()
            LayoutChanged()
        End Sub
    End Class

End Namespace
