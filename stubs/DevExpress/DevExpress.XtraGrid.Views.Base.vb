' Plain stand-in for the DevExpress.XtraGrid.Views.Base namespace: views that hold their rows over
' the data source they are given (DataTable, DataView, DataSet member, list) and raise the events.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ScrollVisibility
        Never
        Always
        Auto
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    ' The cell a tooltip belongs to: row, column and the cell's name.
    Public Class CellToolTipInfo
        Public Sub New(rowHandle As Integer, column As GridColumn, cellName As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.CellName = cellName
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellName As Object
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedColumn As GridColumn, focusedColumn As GridColumn)
            Me.PrevFocusedColumn = prevFocusedColumn : Me.FocusedColumn = focusedColumn
        End Sub
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
    End Class
    Public Delegate Sub FocusedColumnChangedEventHandler(sender As Object, e As FocusedColumnChangedEventArgs)

    Public Class ColumnEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
    End Class
    Public Delegate Sub ColumnEventHandler(sender As Object, e As ColumnEventArgs)

    Public Class ValidateRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle : Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class
    Public Delegate Sub ValidateRowEventHandler(sender As Object, e As ValidateRowEventArgs)

    Public Class DragObjectDropEventArgs
        Inherits EventArgs
        Public Sub New(dragObject As Object, dropInfo As Object)
            Me.DragObject = dragObject : Me.DropInfo = dropInfo
        End Sub
        Public ReadOnly Property DragObject As Object
        Public ReadOnly Property DropInfo As Object
    End Class
    Public Delegate Sub DragObjectDropEventHandler(sender As Object, e As DragObjectDropEventArgs)

    ''' <summary>Any view of a grid control: holds its grid, name and update state.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Protected UpdateLock As Integer

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ViewCaption As String = ""
        Public Property PaintStyleName As String = ""

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
            End Set
        End Property

        Public Event GotFocus As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event LayoutUpgrade As DevExpress.Utils.LayoutUpgadeEventHandler

        Friend Sub RaiseGotFocus(e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub
        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Friend Sub RaiseKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            UpdateLock += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub
        Public Overridable Sub BeginUpdate()
            UpdateLock += 1
        End Sub
        Public Overridable Sub EndUpdate()
            If UpdateLock > 0 Then UpdateLock -= 1
            If UpdateLock = 0 Then LayoutChanged()
        End Sub
        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub
        Public Sub EndDataUpdate()
            EndUpdate()
        End Sub

        ''' <summary>Shows the view again in its grid control.</summary>
        Public Overridable Sub LayoutChanged()
            If UpdateLock = 0 AndAlso _grid IsNot Nothing AndAlso _grid.MainView Is Me Then _grid.ShowView()
        End Sub
        Public Sub Invalidate()
            If _grid IsNot Nothing Then _grid.Invalidate(True)
        End Sub
        Public Overridable Sub RefreshData()
            LayoutChanged()
        End Sub
        Public Function Focus() As Boolean
            Return _grid IsNot Nothing AndAlso _grid.Focus()
        End Function

        Public Overridable ReadOnly Property RowCount As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>A view with columns over a list of rows; row handles are positions in the shown rows.</summary>
    Public MustInherit Class ColumnView
        Inherits BaseView

        Private ReadOnly _columns As GridColumnCollection
        Private _sourceFilter As String = ""
        Private _list As IList
        Private _dv As DataView
        Private _newRow As DataRow
        Private _newItem As Object
        Private _focused As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Private _focusedColumn As GridColumn
        Private _filter As String = ""
        Private ReadOnly _selected As New List(Of Integer)
        Friend RowModified As Boolean

        Public Sub New()
            _columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return _columns
            End Get
        End Property
        Public ReadOnly Property OptionsBehavior As New DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior()
        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection()
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection()

        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event ValidatingEditor As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventHandler
        Public Event InvalidValueException As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event DragObjectDrop As DragObjectDropEventHandler

        ' ---- data ----

        ''' <summary>The shown rows: a DataView over the source table, or the source list itself.</summary>
        Public ReadOnly Property DataSource As Object
            Get
                Return _list
            End Get
        End Property

        Friend Sub SetDataSource(source As Object, member As String)
            _newRow = Nothing : _newItem = Nothing : _sourceFilter = ""
            Dim list As Object = source
            If TypeOf list Is BindingSource Then list = DirectCast(list, BindingSource).List
            If TypeOf list Is DataSet Then
                Dim ds As DataSet = DirectCast(list, DataSet)
                If Not String.IsNullOrEmpty(member) AndAlso ds.Tables.Contains(member) Then
                    list = ds.Tables(member)
                ElseIf ds.Tables.Count > 0 Then
                    list = ds.Tables(0)
                Else
                    list = Nothing
                End If
            End If
            Dim table As DataTable = Nothing
            If TypeOf list Is DataTable Then table = DirectCast(list, DataTable)
            If TypeOf list Is DataView Then
                Dim sv As DataView = DirectCast(list, DataView)
                ' Of a given DataView only RowFilter is kept, because a new DataView is built over
                ' its table below, so the source view's Sort and RowStateFilter do not apply; the
                ' library shows the bound view's own rows in their order.
                table = sv.Table : _sourceFilter = sv.RowFilter
            End If
            If table IsNot Nothing Then
                _dv = New DataView(table) : _list = _dv
            Else
                _dv = Nothing
                If TypeOf list Is IListSource Then list = DirectCast(list, IListSource).GetList()
                _list = TryCast(list, IList)
            End If
            If _columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns Then PopulateColumns()
            ApplyFilterAndSort()
            _selected.Clear()
            Dim prev As Integer = _focused
            _focused = If(RowCount > 0, 0, DevExpress.XtraGrid.GridControl.InvalidRowHandle)
            LayoutChanged()
            If prev <> _focused OrElse _focused = 0 Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, _focused))
        End Sub

        ''' <summary>Names of the fields the source rows offer, with their types.</summary>
        Friend Function SourceFields() As List(Of KeyValuePair(Of String, Type))
            Dim result As New List(Of KeyValuePair(Of String, Type))
            If _dv IsNot Nothing Then
                For Each c As DataColumn In _dv.Table.Columns
                    result.Add(New KeyValuePair(Of String, Type)(c.ColumnName, c.DataType))
                Next
            ElseIf _list IsNot Nothing Then
                For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(_list)
                    result.Add(New KeyValuePair(Of String, Type)(p.Name, p.PropertyType))
                Next
            End If
            Return result
        End Function

        Friend Function FieldType(fieldName As String) As Type
            For Each f In SourceFields()
                If String.Equals(f.Key, fieldName, StringComparison.OrdinalIgnoreCase) Then Return f.Value
            Next
            Return Nothing
        End Function

        ''' <summary>A new column of the kind this view holds.</summary>
        Protected Friend Overridable Function CreateColumn() As GridColumn
            Return New GridColumn()
        End Function

        Public Sub PopulateColumns()
            BeginUpdate()
            _columns.Clear()
            For Each f In SourceFields()
                Dim c As GridColumn = CreateColumn()
                c.FieldName = f.Key : c.Name = "col" & f.Key
                _columns.Add(c)
                c.Visible = True
            Next
            EndUpdate()
        End Sub

        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                ApplyFilterAndSort()
                LayoutChanged()
            End Set
        End Property

        ''' <summary>Sets the DataView's RowFilter and Sort from the filter string and the columns' sort orders.</summary>
        Friend Sub ApplyFilterAndSort()
            ' Only DataTable and DataView sources are filtered and sorted in this stub; a list
            ' source keeps its own order and ignores ActiveFilterString and column sorting,
            ' whereas the library filters and sorts any bound list.
            If _dv Is Nothing Then Return
            Dim parts As New List(Of String)
            If _sourceFilter <> "" Then parts.Add("(" & _sourceFilter & ")")
            If _filter <> "" Then parts.Add("(" & _filter & ")")
            Try
                ' The filter string goes straight to DataView.RowFilter, so it must use
                ' DataColumn.Expression syntax, and a string the DataView rejects is dropped
                ' silently, keeping just the source filter; the library parses its own criteria
                ' language instead.
                _dv.RowFilter = String.Join(" AND ", parts)
            Catch ex As Exception
                _dv.RowFilter = _sourceFilter
            End Try
            ' Columns whose field is not a table column, such as unbound ones, are left out of the
            ' sort, unlike the library, which sorts them too. Grouped columns come first by
            ' GroupIndex, then sorted ones at 1000 plus SortIndex; e.g. GroupIndex 0 on A and
            ' SortOrder Ascending with SortIndex 0 on B give Sort "[A], [B]".
            Dim sorted = _columns.Cast(Of GridColumn)().Where(Function(c) (c.GroupIndex >= 0 OrElse c.SortOrder <> DevExpress.Data.ColumnSortOrder.None) AndAlso _dv.Table.Columns.Contains(c.FieldName)) _
                .OrderBy(Function(c) If(c.GroupIndex >= 0, c.GroupIndex, 1000 + Math.Max(c.SortIndex, 0))).ToList()
            _dv.Sort = String.Join(", ", sorted.Select(Function(c) "[" & c.FieldName & "]" & If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", "")))
        End Sub

        Public Overrides ReadOnly Property RowCount As Integer
            Get
                Return If(_list Is Nothing, 0, _list.Count)
            End Get
        End Property
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            If rowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle Then Return _newRow IsNot Nothing OrElse _newItem IsNot Nothing
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        ''' <summary>The row object of a handle: a DataRowView, the pending new DataRow, or the list item.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle Then Return If(_newRow, _newItem)
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return Nothing
            Return _list(rowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim r As Object = GetRow(rowHandle)
            If TypeOf r Is DataRowView Then Return DirectCast(r, DataRowView).Row
            Return TryCast(r, DataRow)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(_focused)
        End Function

        ''' <summary>The handle of the row at an index of the data source (before the view's filter and sort); InvalidRowHandle if the view does not show it.</summary>
        Public Function GetRowHandle(listSourceIndex As Integer) As Integer
            If _dv Is Nothing Then Return If(listSourceIndex >= 0 AndAlso listSourceIndex < RowCount, listSourceIndex, DevExpress.XtraGrid.GridControl.InvalidRowHandle)
            If listSourceIndex < 0 OrElse listSourceIndex >= _dv.Table.Rows.Count Then Return DevExpress.XtraGrid.GridControl.InvalidRowHandle
            For i = 0 To _dv.Count - 1
                If _dv(i).Row Is _dv.Table.Rows(listSourceIndex) Then Return i
            Next
            Return DevExpress.XtraGrid.GridControl.InvalidRowHandle
        End Function

        Private Function FindColumn(column As Object) As GridColumn
            If TypeOf column Is GridColumn Then Return DirectCast(column, GridColumn)
            Return _columns.ColumnByFieldName(CStr(column))
        End Function
        Private Shared Function FieldOf(column As Object) As String
            If TypeOf column Is GridColumn Then Return DirectCast(column, GridColumn).FieldName
            Return CStr(column)
        End Function

        Private Function ReadValue(row As Object, field As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            If TypeOf row Is DataRowView Then row = DirectCast(row, DataRowView).Row
            If TypeOf row Is DataRow Then
                Dim dr As DataRow = DirectCast(row, DataRow)
                If Not dr.Table.Columns.Contains(field) Then Return Nothing
                If dr.RowState = DataRowState.Deleted Then Return dr(field, DataRowVersion.Original)
                Return dr(field)
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(field, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        Private Sub WriteValue(row As Object, field As String, value As Object)
            If row Is Nothing Then Return
            If TypeOf row Is DataRowView Then row = DirectCast(row, DataRowView).Row
            If TypeOf row Is DataRow Then
                Dim dr As DataRow = DirectCast(row, DataRow)
                If Not dr.Table.Columns.Contains(field) Then Return
                dr(field) = If(value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso dr.Table.Columns(field).DataType IsNot GetType(String)), DBNull.Value, value)
                Return
            End If
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(field, True)
            If p IsNot Nothing AndAlso Not p.IsReadOnly Then p.SetValue(row, value)
        End Sub

        Public Function GetRowCellValue(rowHandle As Integer, column As Object) As Object
            Return ReadValue(GetRow(rowHandle), FieldOf(column))
        End Function
        Public Function GetFocusedRowCellValue(column As Object) As Object
            Return GetRowCellValue(_focused, column)
        End Function
        Public Function GetRowCellDisplayText(rowHandle As Integer, column As Object) As String
            Dim col As GridColumn = FindColumn(column)
            Dim v As Object = GetRowCellValue(rowHandle, column)
            Return If(col Is Nothing, If(v Is Nothing OrElse v Is DBNull.Value, "", v.ToString()), col.FormatValue(v, GetCellEditor(rowHandle, col)))
        End Function

        ''' <summary>The editor that shows a cell: the column's own.</summary>
        Friend Overridable Function GetCellEditor(rowHandle As Integer, column As GridColumn) As DevExpress.XtraEditors.Repository.RepositoryItem
            Return column.ColumnEdit
        End Function

        ''' <summary>Writes a cell into its row and raises CellValueChanged, as the library does.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, column As Object, value As Object)
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            Dim field As String = FieldOf(column)
            WriteValue(row, field, value)
            If TypeOf row Is DataRowView Then DirectCast(row, DataRowView).EndEdit()
            RowModified = True
            Dim col As GridColumn = FindColumn(column)
            If GridControl IsNot Nothing Then GridControl.RefreshRows()
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, col, value))
        End Sub
        Public Sub SetFocusedRowCellValue(column As Object, value As Object)
            SetRowCellValue(_focused, column, value)
        End Sub

        ''' <summary>Called by the grid control when the user typed a cell value: it goes into the row.</summary>
        Friend Sub OnUserCellChanged(rowHandle As Integer, col As GridColumn, value As Object)
            Dim row As Object = GetRow(rowHandle)
            WriteValue(row, col.FieldName, value)
            If TypeOf row Is DataRowView Then DirectCast(row, DataRowView).EndEdit()
            RowModified = True
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, col, GetRowCellValue(rowHandle, col)))
        End Sub
        Friend Sub OnUserCellChanging(rowHandle As Integer, col As GridColumn, value As Object)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, col, value))
        End Sub
        Friend Function OnValidatingEditor(value As Object, ByRef errorText As String) As Boolean
            Dim e As New DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs(value)
            RaiseEvent ValidatingEditor(Me, e)
            errorText = e.ErrorText
            If Not e.Valid Then
                Dim ie As New DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs(e.ErrorText, value)
                RaiseEvent InvalidValueException(Me, ie)
            End If
            Return e.Valid
        End Function
        Friend Function OnShowingEditor() As Boolean
            Dim e As New CancelEventArgs()
            RaiseEvent ShowingEditor(Me, e)
            Return Not e.Cancel
        End Function
        Friend Sub OnDragObjectDrop(e As DragObjectDropEventArgs)
            RaiseEvent DragObjectDrop(Me, e)
        End Sub

        ''' <summary>Adds a new row to the source and focuses it; it is committed by UpdateCurrentRow or the next focus change.</summary>
        Public Overridable Sub AddNewRow()
            CommitNewRow()
            If _dv IsNot Nothing Then
                _newRow = _dv.Table.NewRow()
            ElseIf TypeOf _list Is IBindingList AndAlso DirectCast(_list, IBindingList).AllowNew Then
                _newItem = DirectCast(_list, IBindingList).AddNew()
            Else
                Return
            End If
            SetFocus(DevExpress.XtraGrid.GridControl.NewItemRowHandle)
        End Sub

        Private Sub CommitNewRow()
            If _newRow IsNot Nothing Then
                Dim r As DataRow = _newRow
                _newRow = Nothing
                r.Table.Rows.Add(r)
                _focused = IndexOfRow(r)
            ElseIf _newItem IsNot Nothing Then
                Dim item As Object = _newItem
                _newItem = Nothing
                If TypeOf item Is IEditableObject Then DirectCast(item, IEditableObject).EndEdit()
                _focused = _list.IndexOf(item)
            End If
        End Sub

        Private Function IndexOfRow(r As DataRow) As Integer
            If _dv Is Nothing Then Return DevExpress.XtraGrid.GridControl.InvalidRowHandle
            For i As Integer = 0 To _dv.Count - 1
                If _dv(i).Row Is r Then Return i
            Next
            Return DevExpress.XtraGrid.GridControl.InvalidRowHandle
        End Function


        ''' <summary>Finds the first row from startRowHandle on whose column holds the value.</summary>
        Public Function LocateByValue(startRowHandle As Integer, column As GridColumn, value As Object) As Integer
            For h As Integer = Math.Max(startRowHandle, 0) To RowCount - 1
                Dim v As Object = GetRowCellValue(h, column)
                If Object.Equals(v, value) OrElse (v IsNot Nothing AndAlso value IsNot Nothing AndAlso v.ToString() = value.ToString()) Then Return h
            Next
            Return DevExpress.XtraGrid.GridControl.InvalidRowHandle
        End Function

        Public Sub DeleteRow(rowHandle As Integer)
            If rowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle Then
                CancelNewRow() : Return
            End If
            Dim row As Object = GetRow(rowHandle)
            If row Is Nothing Then Return
            If TypeOf row Is DataRowView Then
                DirectCast(row, DataRowView).Delete()
            Else
                _list.RemoveAt(rowHandle)
            End If
            AfterRowsRemoved()
        End Sub

        Public Sub DeleteSelectedRows()
            Dim rows = GetSelectedRows().Select(Function(h) GetRow(h)).Where(Function(r) r IsNot Nothing).ToList()
            For Each r In rows
                If TypeOf r Is DataRowView Then DirectCast(r, DataRowView).Delete() Else _list.Remove(r)
            Next
            AfterRowsRemoved()
        End Sub

        Private Sub AfterRowsRemoved()
            _selected.Clear()
            Dim prev As Integer = _focused
            If _focused >= RowCount Then _focused = RowCount - 1
            If _focused < 0 Then _focused = If(RowCount > 0, 0, DevExpress.XtraGrid.GridControl.InvalidRowHandle)
            LayoutChanged()
            If prev <> _focused Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, _focused))
        End Sub

        Private Sub CancelNewRow()
            If _newItem IsNot Nothing AndAlso TypeOf _newItem Is IEditableObject Then DirectCast(_newItem, IEditableObject).CancelEdit()
            _newRow = Nothing : _newItem = Nothing
            SetFocus(If(RowCount > 0, 0, DevExpress.XtraGrid.GridControl.InvalidRowHandle))
        End Sub

        ''' <summary>Validates the focused row (ValidateRow) and commits it into the source.</summary>
        Public Function UpdateCurrentRow() As Boolean
            If GridControl IsNot Nothing Then GridControl.PostEdit()
            If Not ValidateFocusedRow() Then Return False
            Dim wasNew As Boolean = _newRow IsNot Nothing OrElse _newItem IsNot Nothing
            CommitNewRow()
            Dim r As Object = GetRow(_focused)
            If TypeOf r Is DataRowView Then DirectCast(r, DataRowView).EndEdit()
            RowModified = False
            If wasNew Then LayoutChanged()
            Return True
        End Function

        Friend Function ValidateFocusedRow() As Boolean
            If Not RowModified AndAlso _newRow Is Nothing AndAlso _newItem Is Nothing Then Return True
            Dim e As New ValidateRowEventArgs(_focused, GetRow(_focused))
            RaiseEvent ValidateRow(Me, e)
            ' A failed row shows a plain message box here only when ErrorText is set, and no
            ' InvalidRowException event exists to raise; the library raises InvalidRowException
            ' and by default shows its own error dialog.
            If Not e.Valid AndAlso Not String.IsNullOrEmpty(e.ErrorText) Then MessageBox.Show(e.ErrorText)
            Return e.Valid
        End Function

        ' ---- focus and selection ----

        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                If value <> _focused Then
                    ' Here only leaving a pending new row runs ValidateRow, and focus moves even
                    ' when it fails; the library validates any modified row on leaving it and by
                    ' default keeps focus there when it fails.
                    If _focused = DevExpress.XtraGrid.GridControl.NewItemRowHandle AndAlso (_newRow IsNot Nothing OrElse _newItem IsNot Nothing) Then
                        If ValidateFocusedRow() Then CommitNewRow() : LayoutChanged()
                    End If
                    SetFocus(value)
                End If
            End Set
        End Property

        Friend Sub SetFocus(value As Integer)
            Dim prev As Integer = _focused
            If value <> DevExpress.XtraGrid.GridControl.NewItemRowHandle AndAlso value >= RowCount Then value = RowCount - 1
            If value < 0 AndAlso value <> DevExpress.XtraGrid.GridControl.NewItemRowHandle Then value = If(RowCount > 0 AndAlso value <> DevExpress.XtraGrid.GridControl.InvalidRowHandle, 0, DevExpress.XtraGrid.GridControl.InvalidRowHandle)
            If value = prev Then Return
            _focused = value
            RowModified = False
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.ShowFocus()
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, value))
        End Sub

        Public Property FocusedColumn As GridColumn
            Get
                If _focusedColumn Is Nothing Then Return VisibleColumns.FirstOrDefault()
                Return _focusedColumn
            End Get
            Set(value As GridColumn)
                If value Is _focusedColumn Then Return
                Dim prev As GridColumn = _focusedColumn
                _focusedColumn = value
                If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.ShowFocus()
                RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev, value))
            End Set
        End Property

        Public ReadOnly Property VisibleColumns As IList(Of GridColumn)
            Get
                Return _columns.Cast(Of GridColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ThenBy(Function(c) c.AbsoluteIndex).ToList()
            End Get
        End Property

        Protected Overridable ReadOnly Property MultiSelect As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function GetSelectedRows() As Integer()
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.ReadSelection(_selected)
            If MultiSelect AndAlso _selected.Count > 0 Then Return _selected.Where(Function(h) IsValidRowHandle(h)).Distinct().OrderBy(Function(h) h).ToArray()
            Return If(IsValidRowHandle(_focused), New Integer() {_focused}, New Integer() {})
        End Function
        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property
        Public Sub SelectRow(rowHandle As Integer)
            If Not _selected.Contains(rowHandle) Then _selected.Add(rowHandle)
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.WriteSelection(_selected)
        End Sub
        Public Sub SelectCell(rowHandle As Integer, column As GridColumn)
            SelectRow(rowHandle)
            FocusedRowHandle = rowHandle
            FocusedColumn = column
        End Sub

        ' ---- editor ----

        Public Sub ShowEditor()
            If GridControl IsNot Nothing Then GridControl.BeginEdit()
        End Sub
        Public Function PostEditor() As Boolean
            If GridControl IsNot Nothing Then GridControl.PostEdit()
            ' This is always True in this stub, whatever the editor holds; the library returns
            ' False when the value could not be posted.
            Return True
        End Function
        Public Sub CloseEditor()
            PostEditor()
        End Sub
        Public ReadOnly Property IsEditing As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.IsEditing
            End Get
        End Property

        ''' <summary>Marks a cell of the focused row (the whole row when column is Nothing) with an error text.</summary>
        Public Sub SetColumnError(column As GridColumn, errorText As String, Optional errorType As DevExpress.XtraEditors.DXErrorProvider.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Default)
            ' errorType is ignored here; the library uses it to choose the error icon.
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.SetCellError(_focused, column, errorText)
        End Sub
        Public Sub ClearColumnErrors()
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.SetCellError(_focused, Nothing, Nothing, True)
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            ' rowHandle is ignored, so every row is refreshed, whereas the library refreshes only
            ' the given row.
            If GridControl IsNot Nothing AndAlso GridControl.MainView Is Me Then GridControl.RefreshRows()
        End Sub


        Public Overrides Sub RefreshData()
            ApplyFilterAndSort()
            If _focused >= RowCount Then SetFocus(RowCount - 1)
            MyBase.RefreshData()
        End Sub
    End Class

End Namespace
