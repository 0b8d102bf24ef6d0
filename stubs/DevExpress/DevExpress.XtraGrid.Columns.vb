' Plain stand-in for the DevExpress.XtraGrid.Columns namespace: grid columns, their collection,
' sort infos and summaries (computed over the view's shown rows).
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
    End Class

    Public Class GridColumn
        Inherits Component

        Private _view As ColumnView
        Private _visibleIndex As Integer = -1
        Private _caption As String = ""
        Private _width As Integer = 75
        Private _sortOrder As DevExpress.Data.ColumnSortOrder
        Private _groupIndex As Integer = -1

        Public Property Name As String = ""
        Public Property FieldName As String = ""
        Public Property Tag As Object
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        ''' <summary>
        ''' This stub fills no unbound column: a field the source lacks reads as Nothing in
        ''' ColumnView.ReadValue, whereas the library raises CustomUnboundColumnData to get such
        ''' values.
        ''' </summary>
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public Property SortIndex As Integer = -1
        Public Property FilterMode As ColumnFilterMode
        Public Property ShowButtonMode As ShowButtonModeEnum
        Public Property ToolTip As String = ""
        Public Property ImageAlignment As StringAlignment
        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo()
        Public ReadOnly Property OptionsColumn As New OptionsColumn()
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property SummaryItem As New GridColumnSummaryItem(Me)

        Public ReadOnly Property View As ColumnView
            Get
                Return _view
            End Get
        End Property
        Friend Sub SetView(view As ColumnView)
            _view = view
        End Sub

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(_view Is Nothing, -1, _view.Columns.IndexOf(Me))
            End Get
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Changed()
            End Set
        End Property

        Public Function GetCaption() As String
            Return If(_caption <> "", _caption, FieldName)
        End Function

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        ''' <summary>Shown columns have a VisibleIndex of 0 or more; -1 hides the column.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = Math.Max(value, -1)
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visibleIndex >= 0
            End Get
            Set(value As Boolean)
                If value = Visible Then Return
                If value Then
                    VisibleIndex = If(_view Is Nothing, 0, _view.Columns.Cast(Of GridColumn)().Where(Function(c) c IsNot Me AndAlso c.Visible).Select(Function(c) c.VisibleIndex + 1).DefaultIfEmpty(0).Max())
                Else
                    VisibleIndex = -1
                End If
            End Set
        End Property

        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As DevExpress.Data.ColumnSortOrder)
                SetSort(value)
                If _view IsNot Nothing Then _view.ApplyFilterAndSort()
                Changed()
            End Set
        End Property
        Friend Sub SetSort(value As DevExpress.Data.ColumnSortOrder)
            _sortOrder = value
        End Sub

        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(value As Integer)
                ' Grouping in this stub only moves the column to the front of the DataView sort,
                ' and no group rows are built; the library shows group rows with negative row
                ' handles.
                _groupIndex = value
                If _view IsNot Nothing Then _view.ApplyFilterAndSort()
                Changed()
            End Set
        End Property

        Public Sub BestFit()
            If _view IsNot Nothing AndAlso _view.GridControl IsNot Nothing Then _view.GridControl.BestFit(Me)
        End Sub

        Private Sub Changed()
            If _view IsNot Nothing Then _view.LayoutChanged()
        End Sub

        ''' <summary>The value as the cell's editor and the column's display format show it.</summary>
        Friend Function FormatValue(value As Object, editor As DevExpress.XtraEditors.Repository.RepositoryItem) As String
            If editor IsNot Nothing Then Return editor.GetDisplayText(If(String.IsNullOrEmpty(DisplayFormat.FormatString), Nothing, DisplayFormat), value)
            Return DisplayFormat.GetDisplayText(value)
        End Function

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As ColumnView

        Public Sub New(view As ColumnView)
            _view = view
        End Sub

        Public ReadOnly Property View As ColumnView
            Get
                Return _view
            End Get
        End Property

        ''' <summary>The column whose FieldName is given.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function ColumnByName(columnName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, columnName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub AddRange(columns() As GridColumn)
            _view.BeginUpdate()
            For Each c In columns
                Add(c)
            Next
            _view.EndUpdate()
        End Sub

        Public Overloads Function Add() As GridColumn
            Dim c As GridColumn = _view.CreateColumn()
            Add(c)
            Return c
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.SetView(_view)
            _view.LayoutChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).SetView(Nothing)
            MyBase.RemoveItem(index)
            _view.LayoutChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.SetView(Nothing)
            Next
            MyBase.ClearItems()
            _view.LayoutChanged()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column : Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

    ''' <summary>Sorting of a view: adding infos sorts the columns in that order.</summary>
    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)
        Public Sub AddRange(sortInfos() As GridColumnSortInfo)
            For Each s In sortInfos
                Add(s)
            Next
        End Sub
        ''' <summary>
        ''' SortIndex comes from the count after the insert, not from index. The collection does not
        ''' override RemoveItem or ClearItems, so removing or clearing infos leaves the columns
        ''' sorted; in the library, clearing SortInfo removes the view's sorting.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            item.Column.SortIndex = Count - 1
            item.Column.SortOrder = item.SortOrder
        End Sub
    End Class

    ''' <summary>A summary over the view's shown rows.</summary>
    Public Class GridSummaryItem
        Public Property FieldName As String = ""
        Public Property SummaryType As DevExpress.Data.SummaryItemType = DevExpress.Data.SummaryItemType.None
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object

        Friend Function Compute(view As ColumnView) As Object
            ' A Custom summary yields Nothing here and raises no event, whereas the library raises
            ' the grid view's CustomSummaryCalculate event so code can supply the value.
            If view Is Nothing OrElse SummaryType = DevExpress.Data.SummaryItemType.None OrElse SummaryType = DevExpress.Data.SummaryItemType.Custom Then Return Nothing
            If SummaryType = DevExpress.Data.SummaryItemType.Count Then Return view.RowCount
            Dim values As New List(Of Decimal)
            For h As Integer = 0 To view.RowCount - 1
                Dim v As Object = view.GetRowCellValue(h, FieldName)
                Dim d As Decimal
                If v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso Decimal.TryParse(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then values.Add(d)
            Next
            Select Case SummaryType
                Case DevExpress.Data.SummaryItemType.Sum : Return values.Sum()
                Case DevExpress.Data.SummaryItemType.Min : Return If(values.Count = 0, Nothing, CObj(values.Min()))
                Case DevExpress.Data.SummaryItemType.Max : Return If(values.Count = 0, Nothing, CObj(values.Max()))
                Case Else : Return If(values.Count = 0, Nothing, CObj(values.Average()))
            End Select
        End Function

        Friend Function FormatValue(value As Object) As String
            If value Is Nothing Then Return ""
            Try
                Return If(String.IsNullOrEmpty(DisplayFormat), value.ToString(), String.Format(DisplayFormat, value))
            Catch ex As FormatException
                Return value.ToString()
            End Try
        End Function
    End Class

    ''' <summary>A column's footer summary; the field is the column's own unless set.</summary>
    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Private ReadOnly _column As GridColumn
        Public Sub New(column As GridColumn)
            _column = column
        End Sub
        Public ReadOnly Property SummaryValue As Object
            Get
                Dim saved As String = FieldName
                If String.IsNullOrEmpty(FieldName) Then FieldName = _column.FieldName
                Try
                    Return Compute(_column.View)
                Finally
                    FieldName = saved
                End Try
            End Get
        End Property
    End Class

    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem
        Public Property ShowInGroupColumnFooter As GridColumn
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridGroupSummaryItem)
        Public Overloads Function Add(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, showInGroupColumnFooter As GridColumn, displayFormat As String) As GridGroupSummaryItem
            Dim s As New GridGroupSummaryItem() With {.SummaryType = summaryType, .FieldName = fieldName, .ShowInGroupColumnFooter = showInGroupColumnFooter, .DisplayFormat = displayFormat}
            Add(s)
            Return s
        End Function
    End Class

End Namespace
