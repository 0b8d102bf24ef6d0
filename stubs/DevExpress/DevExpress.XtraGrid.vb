' Plain stand-in for the DevExpress.XtraGrid namespace: the grid control shows its main view's rows
' in a DataGridView; typed cells go back into the rows and raise the view's events.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Enum ColumnFilterMode
        Value
        DisplayText
    End Enum

    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        Expression
    End Enum

    ''' <summary>A style applied to the cells (or rows) whose column value meets the condition.</summary>
    Public Class StyleFormatCondition
        Public Sub New()
        End Sub
        Public Sub New(condition As FormatConditionEnum, column As GridColumn, tag As Object, val1 As Object)
            Me.Condition = condition : Me.Column = column : Me.Tag = tag : Me.Value1 = val1
        End Sub
        Public Property Condition As FormatConditionEnum
        Public Property Column As GridColumn
        Public Property Tag As Object
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property ApplyToRow As Boolean
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()

        Friend Function Meets(value As Object) As Boolean
            If value Is DBNull.Value Then value = Nothing
            Dim c As Integer
            Try
                If value Is Nothing OrElse Value1 Is Nothing Then
                    c = If(value Is Nothing AndAlso Value1 Is Nothing, 0, If(value Is Nothing, -1, 1))
                Else
                    c = Comparer.Default.Compare(value, Convert.ChangeType(Value1, value.GetType()))
                End If
            Catch ex As Exception
                c = String.Compare(CStr(value), CStr(Value1), StringComparison.Ordinal)
            End Try
            ' Between, NotBetween and Expression fall through to Case Else, so they give False
            ' here, and Value2 is never read. DevExpress tests a value against the range from
            ' Value1 to Value2, or against the expression.
            Select Case Condition
                Case FormatConditionEnum.Equal : Return c = 0
                Case FormatConditionEnum.NotEqual : Return c <> 0
                Case FormatConditionEnum.Less : Return c < 0
                Case FormatConditionEnum.Greater : Return c > 0
                Case FormatConditionEnum.LessOrEqual : Return c <= 0
                Case FormatConditionEnum.GreaterOrEqual : Return c >= 0
                Case Else : Return False
            End Select
        End Function
    End Class

    Public Class StyleFormatConditionCollection
        Inherits System.Collections.ObjectModel.Collection(Of StyleFormatCondition)
    End Class

    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection()
    End Class

    Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)
        Default Public Overloads ReadOnly Property Item(relationName As String) As GridLevelNode
            Get
                Return Me.FirstOrDefault(Function(n) n.RelationName = relationName)
            End Get
        End Property
        Public Overloads Function Add(relationName As String, template As BaseView) As GridLevelNode
            Dim n As New GridLevelNode() With {.RelationName = relationName, .LevelTemplate = template}
            Add(n)
            Return n
        End Function
        Public Sub AddRange(nodes() As GridLevelNode)
            For Each n In nodes
                Add(n)
            Next
        End Sub
    End Class

    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Public Sub AddRange(views() As BaseView)
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

    ''' <summary>The grid control: binds its data source to the main view and shows that view's rows.</summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Public Const AutoFilterRowHandle As Integer = Integer.MinValue + 2

        Private ReadOnly _grid As New DataGridView()
        Private ReadOnly _footer As New Label()
        Private _mainView As BaseView
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _syncing As Boolean
        Private _initLock As Integer
        Private _movedColumn As GridColumn
        Private _editControl As Control

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection()
        Public ReadOnly Property LevelTree As New GridLevelNode()
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection()
        ''' <summary>
        ''' This is only stored. The constructor adds just the DataGridView and the footer label, so
        ''' turning it on shows no navigator, unlike DevExpress, which then shows one at the bottom
        ''' of the grid.
        ''' </summary>
        Public Property UseEmbeddedNavigator As Boolean
        Public Property ShowOnlyPredefinedDetails As Boolean
        Public Property ToolTipController As DevExpress.Utils.ToolTipController
        Public ReadOnly Property EmbeddedNavigator As New DevExpress.XtraEditors.ControlNavigator()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)

        ''' <summary>Printing and export go through the XtraPrinting stand-in, which is always there.</summary>
        Public ReadOnly Property IsPrintingAvailable As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Any point inside the client area gives the main view, even where DevExpress would return
        ''' a detail view opened under that point.
        ''' </summary>
        Public Function GetViewAt(pt As Point) As BaseView
            Return If(ClientRectangle.Contains(pt), _mainView, Nothing)
        End Function

        Public Sub New()
            _grid.Dock = DockStyle.Fill
            _grid.AutoGenerateColumns = False
            _grid.AllowUserToAddRows = False
            _grid.AllowUserToDeleteRows = False
            _grid.AllowUserToOrderColumns = True
            _grid.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            _footer.Dock = DockStyle.Bottom : _footer.Visible = False : _footer.AutoSize = False : _footer.Height = 20
            Controls.Add(_grid)
            Controls.Add(_footer)
            AddHandler _grid.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            AddHandler _grid.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler _grid.CellPainting, AddressOf Grid_CellPainting
            AddHandler _grid.CellBeginEdit, AddressOf Grid_CellBeginEdit
            AddHandler _grid.CellValidating, AddressOf Grid_CellValidating
            AddHandler _grid.CellValueChanged, AddressOf Grid_CellValueChanged
            AddHandler _grid.CellContentClick, Sub(s, e) ToggleCheck(e.RowIndex, e.ColumnIndex)
            AddHandler _grid.RowValidating, AddressOf Grid_RowValidating
            AddHandler _grid.DataError, AddressOf Grid_DataError
            AddHandler _grid.EditingControlShowing, AddressOf Grid_EditingControlShowing
            AddHandler _grid.ColumnHeaderMouseClick, AddressOf Grid_ColumnHeaderMouseClick
            AddHandler _grid.ColumnWidthChanged, AddressOf Grid_ColumnWidthChanged
            AddHandler _grid.ColumnDisplayIndexChanged, AddressOf Grid_ColumnDisplayIndexChanged
            AddHandler _grid.Click, Sub(s, e) OnClick(e)
            AddHandler _grid.MouseDoubleClick, Sub(s, e)
                                                   OnMouseDoubleClick(e) : OnDoubleClick(e)
                                               End Sub
            AddHandler _grid.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler _grid.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler _grid.KeyDown, Sub(s, e)
                                          OnKeyDown(e)
                                          If _mainView IsNot Nothing Then _mainView.RaiseKeyDown(e)
                                      End Sub
            AddHandler _grid.KeyUp, Sub(s, e)
                                        OnKeyUp(e)
                                        If _mainView IsNot Nothing Then _mainView.RaiseKeyUp(e)
                                    End Sub
            AddHandler _grid.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler _grid.GotFocus, Sub(s, e) If _mainView IsNot Nothing Then _mainView.RaiseGotFocus(e)
        End Sub

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                _mainView = value
                If value Is Nothing Then Return
                value.GridControl = Me
                If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                BindView()
            End Set
        End Property

        ''' <summary>
        ''' This is always the main view here, while DevExpress returns whichever view has focus,
        ''' which may be a detail view.
        ''' </summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property
        Public ReadOnly Property Views As ViewRepositoryCollection
            Get
                Return ViewCollection
            End Get
        End Property

        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView Is Nothing AndAlso value IsNot Nothing Then _mainView = New GridView(Me)
                BindView()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                BindView()
            End Set
        End Property

        Private Sub BindView()
            If View IsNot Nothing AndAlso _initLock = 0 Then View.SetDataSource(_dataSource, _dataMember)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initLock += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _initLock > 0 Then _initLock -= 1
            If _initLock = 0 AndAlso _dataSource IsNot Nothing Then BindView() Else ShowView()
        End Sub
        Public Sub ForceInitialize()
            ShowView()
        End Sub
        Public Sub BeginUpdate()
            _initLock += 1
        End Sub
        Public Sub EndUpdate()
            EndInit()
        End Sub

        ' ---- showing the main view ----

        Private Function GridView As GridView
            Return TryCast(_mainView, GridView)
        End Function

        ''' <summary>Rebuilds the shown columns from the view's visible columns and binds the rows.</summary>
        Friend Sub ShowView()
            Dim v As ColumnView = View
            If v Is Nothing OrElse _initLock > 0 Then Return
            _syncing = True
            Try
                Dim cols As IList(Of GridColumn) = v.VisibleColumns
                Dim shown = _grid.Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Tag).ToList()
                If _grid.DataSource IsNot v.DataSource OrElse Not shown.SequenceEqual(cols.Cast(Of Object)()) Then
                    _grid.DataSource = Nothing
                    _grid.Columns.Clear()
                    For Each c In cols
                        _grid.Columns.Add(MakeColumn(v, c))
                    Next
                End If
                Dim gv As GridView = GridView()
                Dim editable As Boolean = gv Is Nothing OrElse gv.OptionsBehavior.Editable
                For Each dc As DataGridViewColumn In _grid.Columns
                    Dim c As GridColumn = DirectCast(dc.Tag, GridColumn)
                    dc.HeaderText = c.GetCaption()
                    dc.Width = Math.Max(c.Width, 5)
                    dc.ReadOnly = Not editable OrElse Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly OrElse TypeOf dc Is DataGridViewCheckBoxColumn
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, SortOrder.Ascending, If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.None))
                Next
                If gv IsNot Nothing Then
                    _grid.RowHeadersVisible = gv.OptionsView.ShowIndicator
                    _grid.MultiSelect = gv.OptionsSelection.MultiSelect
                    _grid.AutoSizeColumnsMode = If(gv.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                End If
                If _grid.DataSource IsNot v.DataSource Then _grid.DataSource = v.DataSource
                UpdateFooter()
            Finally
                _syncing = False
            End Try
            ShowFocus()
        End Sub

        Private Shared Function MakeColumn(v As ColumnView, c As GridColumn) As DataGridViewColumn
            Dim t As Type = v.FieldType(c.FieldName)
            ' Every column that is not a check column becomes a plain text box column, so a
            ' column's ColumnEdit only decides check columns. DevExpress shows each cell through
            ' the column's own repository editor.
            Dim dc As DataGridViewColumn = New DataGridViewTextBoxColumn()
            If t IsNot Nothing AndAlso (TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit OrElse t Is GetType(Boolean)) Then dc = New DataGridViewCheckBoxColumn()
            If t IsNot Nothing Then dc.DataPropertyName = c.FieldName
            dc.Name = If(c.Name <> "", c.Name, c.FieldName)
            dc.Tag = c
            Return dc
        End Function

        Private Sub UpdateFooter()
            Dim gv As GridView = GridView()
            ' The footer summaries are joined into one line of a single label, not drawn under
            ' their own columns as in a DevExpress footer.
            Dim items = If(gv Is Nothing, New List(Of String), gv.VisibleColumns.Where(Function(c) c.SummaryItem.SummaryType <> DevExpress.Data.SummaryItemType.None) _
                .Select(Function(c) c.GetCaption() & ": " & c.SummaryItem.FormatValue(c.SummaryItem.SummaryValue)).ToList())
            _footer.Visible = gv IsNot Nothing AndAlso gv.OptionsView.ShowFooter AndAlso items.Count > 0
            _footer.Text = String.Join("    ", items)
        End Sub

        Friend Sub RefreshRows()
            _grid.Invalidate()
            UpdateFooter()
        End Sub

        ''' <summary>Moves the shown current cell to the view's focused row and column.</summary>
        Friend Sub ShowFocus()
            Dim v As ColumnView = View
            If v Is Nothing OrElse _syncing OrElse _grid.Columns.Count = 0 Then Return
            Dim r As Integer = v.FocusedRowHandle
            If r < 0 OrElse r >= _grid.Rows.Count Then Return
            Dim ci As Integer = 0
            For Each dc As DataGridViewColumn In _grid.Columns
                If dc.Tag Is v.FocusedColumn Then ci = dc.Index
            Next
            If _grid.CurrentCell IsNot Nothing AndAlso _grid.CurrentCell.RowIndex = r AndAlso _grid.CurrentCell.ColumnIndex = ci Then Return
            _syncing = True
            Try
                If _grid.Columns(ci).Visible Then _grid.CurrentCell = _grid(ci, r)
            Catch ex As InvalidOperationException
            Finally
                _syncing = False
            End Try
        End Sub

        Private Function ColumnOf(columnIndex As Integer) As GridColumn
            If columnIndex < 0 OrElse columnIndex >= _grid.Columns.Count Then Return Nothing
            Return TryCast(_grid.Columns(columnIndex).Tag, GridColumn)
        End Function

        Private Sub Grid_CurrentCellChanged(sender As Object, e As EventArgs)
            Dim v As ColumnView = View
            If _syncing OrElse v Is Nothing OrElse _grid.CurrentCell Is Nothing Then Return
            _syncing = True
            Try
                v.FocusedRowHandle = _grid.CurrentCell.RowIndex
                v.FocusedColumn = ColumnOf(_grid.CurrentCell.ColumnIndex)
            Finally
                _syncing = False
            End Try
        End Sub

        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim v As ColumnView = View
            Dim c As GridColumn = ColumnOf(e.ColumnIndex)
            If v Is Nothing OrElse c Is Nothing OrElse e.RowIndex < 0 Then Return
            If Not TypeOf _grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then
                e.Value = v.GetRowCellDisplayText(e.RowIndex, c)
                e.FormattingApplied = True
            End If
            ApplyStyle(c.AppearanceCell, e.CellStyle)
            For Each fc As StyleFormatCondition In v.FormatConditions
                If fc.Column IsNot Nothing AndAlso (fc.ApplyToRow OrElse fc.Column Is c) AndAlso fc.Meets(v.GetRowCellValue(e.RowIndex, fc.Column)) Then ApplyStyle(fc.Appearance, e.CellStyle)
            Next
            If GridView() IsNot Nothing Then ApplyStyle(GridView().GetCellStyle(e.RowIndex, c), e.CellStyle)
        End Sub

        ''' <summary>Check cells are drawn from the row's value as the column's check editor reads it.</summary>
        Private Sub Grid_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            Dim c As GridColumn = ColumnOf(e.ColumnIndex)
            If View Is Nothing OrElse c Is Nothing OrElse e.RowIndex < 0 OrElse Not TypeOf _grid.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
            Dim check = If(TryCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit), New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit())
            Dim state As CheckState = check.CheckStateOf(View.GetRowCellValue(e.RowIndex, c))
            e.PaintBackground(e.CellBounds, _grid.CurrentCell IsNot Nothing AndAlso _grid.CurrentCell.RowIndex = e.RowIndex AndAlso _grid.CurrentCell.ColumnIndex = e.ColumnIndex)
            Dim box As New Rectangle(e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2, 13, 13)
            ' Only CheckState.Checked draws a ticked box. An indeterminate state is drawn as an
            ' empty box, whereas a DevExpress check editor draws its grayed glyph.
            ControlPaint.DrawCheckBox(e.Graphics, box, If(state = CheckState.Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            e.Handled = True
        End Sub

        Private Shared Sub ApplyStyle(a As DevExpress.Utils.AppearanceObject, style As DataGridViewCellStyle)
            If a Is Nothing Then Return
            If a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty Then style.BackColor = a.BackColor
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then style.ForeColor = a.ForeColor
            If a.Options.UseFont Then style.Font = a.Font
        End Sub

        Private Sub Grid_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim v As ColumnView = View
            If v Is Nothing Then Return
            If Not v.OnShowingEditor() Then e.Cancel = True : Return
            ' The editor that CustomRowCellEdit returns is discarded, so the in-place DataGridView
            ' editor is not switched. DevExpress edits the cell with the returned item.
            If GridView() IsNot Nothing Then GridView().GetCellEditor(e.RowIndex, ColumnOf(e.ColumnIndex))
        End Sub

        Private Sub Grid_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            If _editControl IsNot Nothing Then RemoveHandler _editControl.TextChanged, AddressOf EditControl_TextChanged
            _editControl = e.Control
            AddHandler _editControl.TextChanged, AddressOf EditControl_TextChanged
        End Sub

        Private Sub EditControl_TextChanged(sender As Object, e As EventArgs)
            If View Is Nothing OrElse _grid.CurrentCell Is Nothing OrElse Not _grid.IsCurrentCellInEditMode Then Return
            View.OnUserCellChanging(_grid.CurrentCell.RowIndex, ColumnOf(_grid.CurrentCell.ColumnIndex), DirectCast(sender, Control).Text)
        End Sub

        Private Sub Grid_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If View Is Nothing OrElse Not _grid.IsCurrentCellInEditMode Then Return
            Dim errorText As String = Nothing
            If Not View.OnValidatingEditor(e.FormattedValue, errorText) Then
                e.Cancel = True
                _grid.Rows(e.RowIndex).ErrorText = If(String.IsNullOrEmpty(errorText), "Invalid value", errorText)
            Else
                _grid.Rows(e.RowIndex).ErrorText = ""
            End If
        End Sub

        ''' <summary>Check cells are not edited in place: a click (or the space key) on one flips the row's value.</summary>
        Private Sub ToggleCheck(rowIndex As Integer, columnIndex As Integer)
            Dim c As GridColumn = ColumnOf(columnIndex)
            Dim gv As GridView = GridView()
            If View Is Nothing OrElse c Is Nothing OrElse rowIndex < 0 OrElse Not TypeOf _grid.Columns(columnIndex) Is DataGridViewCheckBoxColumn Then Return
            If (gv IsNot Nothing AndAlso Not gv.OptionsBehavior.Editable) OrElse Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly OrElse Not View.OnShowingEditor() Then Return
            Dim check = If(TryCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit), New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit())
            Dim isChecked As Boolean = check.CheckStateOf(View.GetRowCellValue(rowIndex, c)) = CheckState.Checked
            View.OnUserCellChanged(rowIndex, c, If(isChecked, check.ValueUnchecked, check.ValueChecked))
            ' The cell's in-place editor: its click tells the handlers of the column's check item.
            Dim editor As New DevExpress.XtraEditors.CheckEdit With {.EditValue = If(isChecked, check.ValueChecked, check.ValueUnchecked)}
            editor.UseProperties(check)
            editor.Toggle()
            _grid.InvalidateCell(columnIndex, rowIndex)
            UpdateFooter()
        End Sub

        Private Sub Grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
            If _syncing OrElse View Is Nothing OrElse e.RowIndex < 0 Then Return
            Dim c As GridColumn = ColumnOf(e.ColumnIndex)
            If c Is Nothing Then Return
            _syncing = True
            Try
                View.OnUserCellChanged(e.RowIndex, c, _grid(e.ColumnIndex, e.RowIndex).Value)
            Finally
                _syncing = False
            End Try
            UpdateFooter()
        End Sub

        Private Sub Grid_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
            If _syncing OrElse View Is Nothing OrElse Not View.RowModified Then Return
            If Not View.ValidateFocusedRow() Then e.Cancel = True Else View.RowModified = False
        End Sub

        Private Sub Grid_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            If e.RowIndex >= 0 AndAlso e.Exception IsNot Nothing Then _grid.Rows(e.RowIndex).ErrorText = e.Exception.Message
        End Sub

        Private Sub Grid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim c As GridColumn = ColumnOf(e.ColumnIndex)
            Dim gv As GridView = GridView()
            If c Is Nothing OrElse e.Button <> MouseButtons.Left OrElse (gv IsNot Nothing AndAlso Not gv.OptionsCustomization.AllowSort) Then Return
            Dim order As DevExpress.Data.ColumnSortOrder = If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            ' Each header click clears every other column's sort, so only one column is ever
            ' sorted. In DevExpress, Shift+click adds the column to the existing sort, and
            ' Ctrl+click clears it.
            For Each other As GridColumn In View.Columns
                other.SetSort(DevExpress.Data.ColumnSortOrder.None)
            Next
            c.SortIndex = 0
            c.SortOrder = order
        End Sub

        Private Sub Grid_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs)
            Dim c As GridColumn = TryCast(e.Column.Tag, GridColumn)
            If _syncing OrElse c Is Nothing OrElse GridView() Is Nothing Then Return
            _syncing = True
            Try
                c.Width = e.Column.Width
            Finally
                _syncing = False
            End Try
            GridView().OnColumnWidthChanged(c)
        End Sub

        Private Sub Grid_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs)
            If _syncing OrElse _movedColumn IsNot Nothing OrElse Not IsHandleCreated Then Return
            _movedColumn = TryCast(e.Column.Tag, GridColumn)
            BeginInvoke(New MethodInvoker(AddressOf AfterColumnMoved))
        End Sub

        ''' <summary>After the user dragged a column header: the columns take the shown order, and DragObjectDrop is raised.</summary>
        Private Sub AfterColumnMoved()
            Dim moved As GridColumn = _movedColumn
            _movedColumn = Nothing
            If View Is Nothing OrElse moved Is Nothing Then Return
            _syncing = True
            Try
                For Each dc As DataGridViewColumn In _grid.Columns
                    DirectCast(dc.Tag, GridColumn).VisibleIndex = dc.DisplayIndex
                Next
            Finally
                _syncing = False
            End Try
            View.OnDragObjectDrop(New DragObjectDropEventArgs(moved, Nothing))
        End Sub

        ' ---- services for the views ----

        Friend Sub ReadSelection(selected As List(Of Integer))
            If Not IsHandleCreated OrElse Not _grid.MultiSelect Then Return
            selected.Clear()
            selected.AddRange(_grid.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Concat(_grid.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index)).Distinct())
        End Sub

        Friend Sub WriteSelection(selected As List(Of Integer))
            If Not IsHandleCreated Then Return
            _syncing = True
            Try
                _grid.ClearSelection()
                For Each h In selected
                    If h >= 0 AndAlso h < _grid.Rows.Count Then _grid.Rows(h).Selected = True
                Next
            Finally
                _syncing = False
            End Try
        End Sub

        Friend Sub HitTest(pt As Point, info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo)
            Dim h As DataGridView.HitTestInfo = _grid.HitTest(pt.X - _grid.Left, pt.Y - _grid.Top)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell
                    info.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell : info.RowHandle = h.RowIndex : info.Column = ColumnOf(h.ColumnIndex)
                Case DataGridViewHitTestType.ColumnHeader
                    info.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column : info.Column = ColumnOf(h.ColumnIndex)
                Case DataGridViewHitTestType.RowHeader
                    info.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowIndicator : info.RowHandle = h.RowIndex
                Case DataGridViewHitTestType.None
                    info.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.EmptyRow
            End Select
        End Sub

        Friend Sub BeginEdit()
            _grid.BeginEdit(True)
        End Sub
        Friend Sub SetCellError(rowHandle As Integer, column As GridColumn, errorText As String, Optional clearRow As Boolean = False)
            If rowHandle < 0 OrElse rowHandle >= _grid.Rows.Count Then Return
            Dim row As DataGridViewRow = _grid.Rows(rowHandle)
            If column Is Nothing OrElse clearRow Then row.ErrorText = If(clearRow, "", errorText)
            For Each cell As DataGridViewCell In row.Cells
                If clearRow OrElse cell.OwningColumn.Tag Is column Then cell.ErrorText = If(clearRow, "", errorText)
            Next
        End Sub
        Friend Sub PostEdit()
            If _grid.IsCurrentCellInEditMode Then _grid.EndEdit()
        End Sub
        Friend ReadOnly Property IsEditing As Boolean
            Get
                Return _grid.IsCurrentCellInEditMode
            End Get
        End Property
        Friend Sub BestFit(Optional column As GridColumn = Nothing)
            For Each dc As DataGridViewColumn In _grid.Columns
                If column Is Nothing OrElse dc.Tag Is column Then dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None : _grid.AutoResizeColumn(dc.Index, DataGridViewAutoSizeColumnMode.AllCells)
            Next
        End Sub
    End Class

End Namespace
