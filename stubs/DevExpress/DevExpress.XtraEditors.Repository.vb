' Plain stand-in for the DevExpress.XtraEditors.Repository namespace of the DevExpress WinForms suite:
' the RepositoryItem* classes that hold an editor's settings and events (an editor's Properties, or a
' grid column's editor). Each can create the plain editor that shows it.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository
    Public Enum ExportMode
        [Default]
        Value
        DisplayText
    End Enum

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
            AddHandler Appearance.Changed, Sub() OnPropertiesChanged()
        End Sub
        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Private _readOnly As Boolean
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnPropertiesChanged()
            End Set
        End Property
        Private _enabled As Boolean = True
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property AllowFocused As Boolean = True
        Private _nullText As String = ""
        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property BorderStyle As BorderStyles
        Public Property Tag As Object
        Public Property ExportMode As ExportMode
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property EditValueChangedDelay As Integer
        Public Property AllowHtmlDraw As DefaultBoolean = DefaultBoolean.Default
        Public Property AccessibleName As String
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel(Me)
        Public ReadOnly Property OwnerEdit As BaseEdit
            Get
                Return _owner
            End Get
        End Property
        Friend _owner As BaseEdit
        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return "BaseEdit"
            End Get
        End Property
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return _init > 0
            End Get
        End Property
        Private _init As Integer
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Modified As EventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event Validating As CancelEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event FormatEditValue As ConvertEditValueEventHandler
        Public Event ParseEditValue As ConvertEditValueEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler
        Public Event PropertiesChanged As EventHandler
        Protected Friend Sub RaiseEditValueChanged(sender As Object, e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub
        Protected Friend Sub RaiseEditValueChanging(sender As Object, e As ChangingEventArgs)
            RaiseEvent EditValueChanging(sender, e)
        End Sub
        Protected Friend Sub RaiseModified(sender As Object, e As EventArgs)
            RaiseEvent Modified(sender, e)
        End Sub
        Protected Friend Sub RaiseClick(sender As Object, e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub
        Protected Friend Sub RaiseDoubleClick(sender As Object, e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub
        Protected Friend Sub RaiseKeyDown(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub
        Protected Friend Sub RaiseKeyUp(sender As Object, e As KeyEventArgs)
            RaiseEvent KeyUp(sender, e)
        End Sub
        Protected Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub
        Protected Friend Sub RaiseEnter(sender As Object, e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub
        Protected Friend Sub RaiseLeave(sender As Object, e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub
        Protected Friend Sub RaiseValidating(sender As Object, e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub
        Protected Friend Sub RaiseMouseDown(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseDown(sender, e)
        End Sub
        Protected Friend Sub RaiseMouseUp(sender As Object, e As MouseEventArgs)
            RaiseEvent MouseUp(sender, e)
        End Sub
        Protected Friend Sub RaiseParseEditValue(sender As Object, e As ConvertEditValueEventArgs)
            RaiseEvent ParseEditValue(sender, e)
        End Sub
        Protected Friend Sub RaiseFormatEditValue(sender As Object, e As ConvertEditValueEventArgs)
            RaiseEvent FormatEditValue(sender, e)
        End Sub
        Protected Sub OnPropertiesChanged()
            If _init = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init -= 1 : OnPropertiesChanged()
        End Sub
        Public Sub BeginUpdate()
            _init += 1
        End Sub
        Public Sub EndUpdate()
            _init -= 1 : OnPropertiesChanged()
        End Sub
        Public Sub CancelUpdate()
            _init -= 1
        End Sub
        ''' <summary>Text shown for a value: CustomDisplayText, else the display format, else the null text.</summary>
        Public Overridable Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Dim text As String
            If editValue Is Nothing OrElse editValue Is DBNull.Value Then
                text = NullText
            Else
                text = If(format, DisplayFormat).GetDisplayText(editValue)
            End If
            Dim e As New CustomDisplayTextEventArgs(editValue, text)
            RaiseEvent CustomDisplayText(Me, e)
            Return e.DisplayText
        End Function
        Public Function GetDisplayText(editValue As Object) As String
            Return GetDisplayText(DisplayFormat, editValue)
        End Function
        ''' <summary>A new plain editor that shows this item (the grid uses it as its cell editor).</summary>
        Public Overridable Function CreateEditor() As BaseEdit
            Dim ed As New TextEdit
            ed.UseProperties(Me)
            Return ed
        End Function
        ''' <summary>
        ''' Only the settings named here are copied, plus Appearance and both formats. In
        ''' DevExpress, Assign copies all of the item's settings and its event handlers. So a Clone
        ''' made from this stub keeps none of the handlers and none of the other settings.
        ''' </summary>
        Public Overridable Sub Assign(item As RepositoryItem)
            If item Is Nothing Then Return
            AutoHeight = item.AutoHeight : [ReadOnly] = item.ReadOnly : Enabled = item.Enabled : NullText = item.NullText
            BorderStyle = item.BorderStyle : Tag = item.Tag : AllowFocused = item.AllowFocused
            Appearance.Assign(item.Appearance) : DisplayFormat.Assign(item.DisplayFormat) : EditFormat.Assign(item.EditFormat)
        End Sub
        Public Overridable Function Clone() As RepositoryItem
            Dim r = DirectCast(Activator.CreateInstance(Me.GetType()), RepositoryItem)
            r.Assign(Me)
            Return r
        End Function
    End Class

    Public Class RepositoryItems
        Inherits NotifyingItemCollection(Of RepositoryItem)
    End Class

    Public Class RepositoryItemCollection
        Inherits RepositoryItems
        Default Public Overloads ReadOnly Property Item(name As String) As RepositoryItem
            Get
                Return Me.FirstOrDefault(Function(r) r.Name = name)
            End Get
        End Property
        Public Overloads Function Add(editorTypeName As String) As RepositoryItem
            Dim t = GetType(RepositoryItem).Assembly.GetType("DevExpress.XtraEditors.Repository.RepositoryItem" & editorTypeName.Replace("Edit", "") & "Edit")
            If t Is Nothing Then t = GetType(RepositoryItemTextEdit)
            Dim r = DirectCast(Activator.CreateInstance(t), RepositoryItem)
            MyBase.Add(r)
            Return r
        End Function
    End Class

    Public Class PersistentRepository
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Items As New RepositoryItemCollection
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _maxLength As Integer
        Public Property MaxLength As Integer
            Get
                Return _maxLength
            End Get
            Set(value As Integer)
                _maxLength = value : OnPropertiesChanged()
            End Set
        End Property
        Private _passwordChar As Char
        Public Property PasswordChar As Char
            Get
                Return _passwordChar
            End Get
            Set(value As Char)
                _passwordChar = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property UseSystemPasswordChar As Boolean
        Public Property CharacterCasing As CharacterCasing = CharacterCasing.Normal
        Public Property ValidateOnEnterKey As Boolean
        Public Property HideSelection As Boolean = True
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Mask As New MaskProperties
        Public Property EditMask As String
            Get
                Return Mask.EditMask
            End Get
            Set(value As String)
                Mask.EditMask = value
            End Set
        End Property
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TextEdit"
            End Get
        End Property
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            If Mask.UseMaskAsDisplayFormat AndAlso Mask.EditMask <> "" AndAlso (Mask.MaskType = MaskType.Numeric OrElse Mask.MaskType = MaskType.DateTime) AndAlso TypeOf editValue Is IFormattable Then
                Dim f As New FormatInfo With {.FormatType = If(Mask.MaskType = MaskType.Numeric, FormatType.Numeric, FormatType.DateTime), .FormatString = Mask.EditMask}
                Return MyBase.GetDisplayText(f, editValue)
            End If
            Return MyBase.GetDisplayText(format, editValue)
        End Function
        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim t = TryCast(item, RepositoryItemTextEdit)
            If t Is Nothing Then Return
            MaxLength = t.MaxLength : PasswordChar = t.PasswordChar : CharacterCasing = t.CharacterCasing : Mask.Assign(t.Mask)
        End Sub
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private _defaultButton As EditorButton
        Public Sub New()
            _defaultButton = New EditorButton(ButtonPredefines.Ellipsis)
            Buttons.Add(_defaultButton)
            AddHandler Buttons.CollectionChanged, AddressOf ButtonsChanged
        End Sub
        ''' <summary>Buttons given while loading (designer code) take the place of the default button.</summary>
        Private Sub ButtonsChanged(sender As Object, e As CollectionChangeEventArgs)
            If _defaultButton Is Nothing OrElse e.Action <> CollectionChangeAction.Add OrElse e.Element Is _defaultButton Then Return
            Dim d = _defaultButton
            _defaultButton = Nothing
            If IsLoading Then Buttons.Remove(d)
        End Sub
        Protected Friend Property DefaultButtonKind As ButtonPredefines
            Get
                Return If(_defaultButton Is Nothing, ButtonPredefines.Ellipsis, _defaultButton.Kind)
            End Get
            Set(value As ButtonPredefines)
                If _defaultButton IsNot Nothing Then _defaultButton.Kind = value
            End Set
        End Property
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Private _textEditStyle As TextEditStyles = TextEditStyles.Standard
        Public Property TextEditStyle As TextEditStyles
            Get
                Return _textEditStyle
            End Get
            Set(value As TextEditStyles)
                _textEditStyle = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property ButtonsStyle As BorderStyles
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Protected Friend Sub RaiseButtonClick(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(sender, e)
        End Sub
        Protected Friend Sub RaiseButtonPressed(sender As Object, e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(sender, e)
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ButtonEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ButtonEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            DefaultButtonKind = ButtonPredefines.Combo
        End Sub
        Public Property PopupFormSize As Size
        Public Property PopupFormMinSize As Size
        Public Property PopupSizeable As Boolean = True
        Public Property ShowPopupShadow As Boolean = True
        Public Property ShowDropDown As ShowDropDown
        Public Property CloseUpKey As DevExpress.Utils.KeyShortcut
        Public Property PopupBorderStyle As Integer
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler
        Protected Friend Sub RaisePopup(sender As Object)
            RaiseEvent Popup(sender, EventArgs.Empty)
        End Sub
        Protected Friend Sub RaiseQueryPopUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryPopUp(sender, e)
        End Sub
        Protected Friend Sub RaiseQueryCloseUp(sender As Object, e As CancelEventArgs)
            RaiseEvent QueryCloseUp(sender, e)
        End Sub
        Protected Friend Sub RaiseCloseUp(sender As Object, e As CloseUpEventArgs)
            RaiseEvent CloseUp(sender, e)
        End Sub
        Protected Friend Sub RaiseClosed(sender As Object, e As ClosedEventArgs)
            RaiseEvent Closed(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property DropDownRows As Integer = 7
        Public Property DropDownItemHeight As Integer
        Public Property ImmediatePopup As Boolean
        Public Property CycleOnDblClick As Boolean = True
        Public Property AutoComplete As Boolean = True
        Public Property Sorted As Boolean
        Public Property UseCtrlScroll As Boolean
        Public Property HighlightedItemStyle As HighlightStyle
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Protected Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ComboBoxEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ComboBoxEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox
        Public Shadows ReadOnly Property Items As New ImageComboBoxItemCollection
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property GlyphAlignment As HorzAlignment
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Dim it = Items.GetItem(editValue)
            If it IsNot Nothing Then Return it.Description
            Return MyBase.GetDisplayText(format, editValue)
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ImageComboBoxEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ImageComboBoxEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>
    ''' Nothing is added to the combo box here, so this item reports ComboBoxEdit and creates a
    ''' ComboBoxEdit. In DevExpress it creates an MRUEdit, which adds the values the user enters to
    ''' its list.
    ''' </summary>
    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class

    ''' <summary>
    ''' This stub has no EditorTypeName or CreateEditor of its own, so it reports ButtonEdit and
    ''' builds a ButtonEdit. DevExpress creates a CheckedComboBoxEdit, whose drop-down list has a
    ''' check box on each item. DataSource, DisplayMember and ValueMember are only stored here.
    ''' </summary>
    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
        Public ReadOnly Property Items As New NotifyingItemCollection(Of CheckedListBoxItem)
        Public Property SeparatorChar As Char = ","c
        Public Property DataSource As Object
        Private _displayMember As String = ""
        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = value : OnPropertiesChanged()
            End Set
        End Property
        Private _valueMember As String = ""
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = value : OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        Public Sub New()
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "d"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "d"
        End Sub
        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MinValue
        Public Property NullDate As Object
        Public Property ShowClear As Boolean = True
        Public Property ShowToday As Boolean = True
        Public Property ShowWeekNumbers As Boolean
        Public Property VistaDisplayMode As DefaultBoolean = DefaultBoolean.Default
        Public Property VistaEditTime As DefaultBoolean = DefaultBoolean.Default
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
        Public Event DrawItem As EventHandler
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "DateEdit"
            End Get
        End Property
        ''' <summary>
        ''' Only Date.MinValue is treated as empty here, and the NullDate property is ignored.
        ''' DevExpress shows the null text for any value equal to NullDate.
        ''' </summary>
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            If TypeOf editValue Is Date AndAlso DirectCast(editValue, Date) = Date.MinValue Then editValue = Nothing
            Return MyBase.GetDisplayText(format, editValue)
        End Function
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New DateEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            DefaultButtonKind = ButtonPredefines.SpinUp
            DisplayFormat.FormatType = FormatType.DateTime : DisplayFormat.FormatString = "T"
            EditFormat.FormatType = FormatType.DateTime : EditFormat.FormatString = "T"
        End Sub
        Public Property TimeEditStyle As Integer
        Public Property ShowMeridian As Boolean
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "TimeEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New TimeEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            DefaultButtonKind = ButtonPredefines.SpinUp
        End Sub
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property Increment As Decimal = 1D
        Public Property IsFloatValue As Boolean = True
        Public Property AllowNullInput2 As DefaultBoolean
        Public Property SpinStyle As Integer
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "SpinEdit"
            End Get
        End Property
        ''' <summary>The value kept within MinValue..MaxValue (when a range is set) and whole when not IsFloatValue.</summary>
        Public Function CheckValue(v As Decimal) As Decimal
            If Not IsFloatValue Then v = Decimal.Round(v)
            If MinValue <> MaxValue OrElse MinValue <> 0 Then
                If v < MinValue Then v = MinValue
                If MaxValue > MinValue AndAlso v > MaxValue Then v = MaxValue
            End If
            Return v
        End Function
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New SpinEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>
    ''' With no overrides, this item reports ButtonEdit and creates a ButtonEdit. DevExpress creates
    ''' a CalcEdit, which drops down a calculator.
    ''' </summary>
    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Public Property Precision As Integer = 6
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Property LinesCount As Integer
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MemoEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New MemoEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property ShowIcon As Boolean = True
        ''' <summary>
        ''' This creates a plain MemoEdit, while DevExpress creates a MemoExEdit that shows the memo
        ''' in a drop-down window. EditorTypeName stays ButtonEdit, taken from the base class.
        ''' </summary>
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New MemoEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String = "Check"
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : OnPropertiesChanged()
            End Set
        End Property
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property NullStyle As StyleIndeterminate = StyleIndeterminate.Grayed
        Public Property CheckStyle As CheckStyles
        Public Property GlyphAlignment As HorzAlignment
        Public Property RadioGroupIndex As Integer = -1
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Property DisplayValueChecked As String = ""
        Public Property DisplayValueUnchecked As String = ""
        Public Property DisplayValueGrayed As String = ""
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Public Event QueryCheckStateByValue As EventHandler
        Protected Friend Sub RaiseCheckedChanged(sender As Object)
            RaiseEvent CheckedChanged(sender, EventArgs.Empty)
            RaiseEvent CheckStateChanged(sender, EventArgs.Empty)
        End Sub
        ''' <summary>The check state a value stands for.</summary>
        Public Function CheckStateOf(value As Object) As CheckState
            If ValuesEqual(value, ValueChecked) Then Return CheckState.Checked
            If ValuesEqual(value, ValueUnchecked) Then Return CheckState.Unchecked
            If value Is Nothing OrElse value Is DBNull.Value OrElse ValuesEqual(value, ValueGrayed) Then
                Select Case NullStyle
                    Case StyleIndeterminate.Checked : Return CheckState.Checked
                    Case StyleIndeterminate.Unchecked : Return CheckState.Unchecked
                    Case Else : Return If(AllowGrayed, CheckState.Indeterminate, CheckState.Unchecked)
                End Select
            End If
            Try
                Return If(Convert.ToBoolean(value), CheckState.Checked, CheckState.Unchecked)
            Catch ex As Exception
                Return CheckState.Unchecked
            End Try
        End Function
        Public Function ValueOf(state As CheckState) As Object
            Select Case state
                Case CheckState.Checked : Return ValueChecked
                Case CheckState.Unchecked : Return ValueUnchecked
                Case Else : Return ValueGrayed
            End Select
        End Function
        Private Shared Function ValuesEqual(a As Object, b As Object) As Boolean
            If Object.Equals(a, b) Then Return True
            If a Is Nothing OrElse b Is Nothing OrElse a Is DBNull.Value OrElse b Is DBNull.Value Then Return False
            Try
                If TypeOf b Is Boolean Then Return Convert.ToBoolean(a) = CBool(b)
                Return Convert.ChangeType(a, b.GetType()).Equals(b)
            Catch ex As Exception
                Return False
            End Try
        End Function
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Select Case CheckStateOf(editValue)
                Case CheckState.Checked : Return If(DisplayValueChecked <> "", DisplayValueChecked, "Checked")
                Case CheckState.Unchecked : Return If(DisplayValueUnchecked <> "", DisplayValueUnchecked, "Unchecked")
                Case Else : Return DisplayValueGrayed
            End Select
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "CheckEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New CheckEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property GlyphAlignment As HorzAlignment
        Public Event SelectedIndexChanged As EventHandler
        Protected Friend Sub RaiseSelectedIndexChanged(sender As Object)
            RaiseEvent SelectedIndexChanged(sender, EventArgs.Empty)
        End Sub
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Dim i = Items.GetItemIndexByValue(editValue)
            Return If(i >= 0, Items(i).Description, MyBase.GetDisplayText(format, editValue))
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "RadioGroup"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New RadioGroup
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>Common base of the lookups: rows of DataSource shown by DisplayMember, valued by ValueMember.</summary>
    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private _ds As Object
        Public Property DataSource As Object
            Get
                Return _ds
            End Get
            Set(value As Object)
                _ds = value : OnDataSourceChanged()
            End Set
        End Property
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
        Public Property PopupWidth As Integer
        Public Property ImmediatePopup As Boolean
        Public Property SearchMode As SearchMode = SearchMode.AutoComplete
        Public Property CaseSensitiveSearch As Boolean
        Public Property AutoSearchColumnIndex As Integer
        Public Property HighlightedItemStyle As HighlightStyle
        ''' <summary>
        ''' Nothing in this stub reads this property. Lookups here match keys across numeric types
        ''' and by their text. DevExpress, when this is set, throws if the edit value's type does
        ''' not match the key field's type.
        ''' </summary>
        Public Property ThrowExceptionOnInvalidLookUpEditValueType As Boolean
        Public Property ServerMode As Boolean
        Public Event ProcessNewValue As ProcessNewValueEventHandler
        Public Event DataSourceChanged As EventHandler
        Protected Friend Sub RaiseProcessNewValue(sender As Object, e As ProcessNewValueEventArgs)
            RaiseEvent ProcessNewValue(sender, e)
        End Sub
        Protected Overridable Sub OnDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub
        ''' <summary>The rows of the data source as a list (DataTable → its DataView, BindingSource, IList, IEnumerable).</summary>
        Public Function GetRows() As IList
            If _ds Is Nothing Then Return New ArrayList
            Dim l = ListBindingHelper.GetList(_ds)
            If TypeOf l Is IList Then Return DirectCast(l, IList)
            If TypeOf l Is IEnumerable Then Return New ArrayList(DirectCast(l, IEnumerable).Cast(Of Object)().ToList())
            Return New ArrayList
        End Function
        ''' <summary>The value of a field of a row (a DataRowView, a DataRow or any object with that property).</summary>
        Public Shared Function GetFieldValue(row As Object, field As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(field) Then Return row
            If TypeOf row Is DataRowView Then
                Dim v = DirectCast(row, DataRowView)
                Return If(v.DataView.Table.Columns.Contains(field), v(field), Nothing)
            End If
            If TypeOf row Is DataRow Then
                Dim r = DirectCast(row, DataRow)
                Return If(r.Table.Columns.Contains(field), r(field), Nothing)
            End If
            Dim p = TypeDescriptor.GetProperties(row).Find(field, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function
        Public Function GetFieldNames() As String()
            Dim props = ListBindingHelper.GetListItemProperties(If(_ds, New Object() {}))
            Return props.Cast(Of PropertyDescriptor)().Select(Function(p) p.Name).ToArray()
        End Function
        Friend Shared Function SameValue(a As Object, b As Object) As Boolean
            If Object.Equals(a, b) Then Return True
            If a Is Nothing OrElse b Is Nothing OrElse a Is DBNull.Value OrElse b Is DBNull.Value Then Return False
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            Return String.Equals(Convert.ToString(a), Convert.ToString(b), StringComparison.Ordinal)
        End Function
        Public Function GetIndexByKeyValue(keyValue As Object) As Integer
            Dim rows = GetRows()
            For i = 0 To rows.Count - 1
                If SameValue(GetFieldValue(rows(i), KeyMember), keyValue) Then Return i
            Next
            Return -1
        End Function
        Protected ReadOnly Property KeyMember As String
            Get
                Return If(String.IsNullOrEmpty(ValueMember), DisplayMember, ValueMember)
            End Get
        End Property
        Protected ReadOnly Property TextMember As String
            Get
                Return If(String.IsNullOrEmpty(DisplayMember), ValueMember, DisplayMember)
            End Get
        End Property
        Public Function GetDataSourceRowByKeyValue(keyValue As Object) As Object
            Dim i = GetIndexByKeyValue(keyValue)
            Return If(i < 0, Nothing, GetRows()(i))
        End Function
        Public Function GetDisplayValueByKeyValue(keyValue As Object) As Object
            Dim row = GetDataSourceRowByKeyValue(keyValue)
            Return If(row Is Nothing, Nothing, GetFieldValue(row, TextMember))
        End Function
        Public Function GetDataSourceRowByDisplayValue(displayValue As Object) As Object
            For Each row In GetRows()
                If SameValue(GetFieldValue(row, TextMember), displayValue) Then Return row
            Next
            Return Nothing
        End Function
        Public Function GetKeyValueByDisplayValue(displayValue As Object) As Object
            Dim row = GetDataSourceRowByDisplayValue(displayValue)
            Return If(row Is Nothing, Nothing, GetFieldValue(row, KeyMember))
        End Function
        Public Function GetKeyValueByDisplayText(displayText As String) As Object
            Return GetKeyValueByDisplayValue(displayText)
        End Function
        Public Function GetDataSourceValue(fieldName As String, rowIndex As Integer) As Object
            Dim rows = GetRows()
            If rowIndex < 0 OrElse rowIndex >= rows.Count Then Return Nothing
            Return GetFieldValue(rows(rowIndex), fieldName)
        End Function
        Public Function GetDataSourceValue(column As LookUpColumnInfo, rowIndex As Integer) As Object
            Return GetDataSourceValue(column.FieldName, rowIndex)
        End Function
        ''' <summary>The text the lookup shows for a key value (DisplayMember of the matching row, else NullText).</summary>
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            If editValue Is Nothing OrElse editValue Is DBNull.Value Then Return MyBase.GetDisplayText(format, editValue)
            Dim row = GetDataSourceRowByKeyValue(editValue)
            If row Is Nothing Then Return If(_ds Is Nothing, MyBase.GetDisplayText(format, editValue), NullText)
            Return MyBase.GetDisplayText(format, GetFieldValue(row, TextMember))
        End Function
        ''' <summary>
        ''' The body is empty here. In DevExpress this call makes the lookup finish initializing
        ''' from its data source at once.
        ''' </summary>
        Public Sub ForceInitialize()
        End Sub
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property ShowLines As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property BestFitMode As BestFitMode
        Public Property SortColumnIndex As Integer
        Public Property HeaderClickMode As Integer
        Public Property AllowNullInput2 As DefaultBoolean
        Public Sub PopulateColumns()
            Columns.BeginUpdate()
            Columns.Clear()
            For Each n In GetFieldNames() : Columns.Add(New LookUpColumnInfo(n)) : Next
            Columns.EndUpdate()
        End Sub
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "LookUpEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New LookUpEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>A lookup whose rows the grid view View holds (its columns say what the drop-down shows).</summary>
    Public Class RepositoryItemGridLookUpEditBase
        Inherits RepositoryItemLookUpEditBase
        Private _view As DevExpress.XtraGrid.Views.Grid.GridView
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView
            Get
                If _view Is Nothing Then _view = New DevExpress.XtraGrid.Views.Grid.GridView : BindView()
                Return _view
            End Get
            Set(value As DevExpress.XtraGrid.Views.Grid.GridView)
                _view = value : BindView()
            End Set
        End Property
        Public Property PopupFilterMode As PopupFilterMode
        Public Property ShowFooter As Boolean
        Public Property AutoComplete As Boolean
        Protected Overrides Sub OnDataSourceChanged()
            BindView()
            MyBase.OnDataSourceChanged()
        End Sub
        Private Sub BindView()
            If _view IsNot Nothing Then _view.SetDataSource(DataSource, "")
        End Sub
        Public Sub PopulateViewColumns()
            View.PopulateColumns()
        End Sub
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "GridLookUpEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New GridLookUpEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property SizeMode As PictureSizeMode = PictureSizeMode.Clip
        Public Property PictureStoreMode As PictureStoreMode
        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ShowMenu As Boolean = True
        Public Property ShowZoomSubMenu As DefaultBoolean
        Public Property CustomHeight As Integer
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "PictureEdit"
            End Get
        End Property
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Return ""
        End Function
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New PictureEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase
        Public Property SizeMode As PictureSizeMode = PictureSizeMode.Clip
        Public Property PictureStoreMode As PictureStoreMode
        Public Property ShowMenu As Boolean = True
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            Return ""
        End Function
        ''' <summary>
        ''' This creates a PictureEdit, while DevExpress creates an ImageEdit that shows the picture
        ''' in a drop-down. EditorTypeName stays ButtonEdit.
        ''' </summary>
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New PictureEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase
        Public Property StoreColorAsInteger As Boolean
        Public Property ShowCustomColors As Boolean = True
        Public Property ShowSystemColors As Boolean = True
        Public Property ShowWebColors As Boolean = True
        Public Property ColorAlignment As HorzAlignment
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ColorEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ColorEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>
    ''' This item creates a FontEdit but still reports ComboBoxEdit, the name inherited from the
    ''' combo box. DevExpress reports FontEdit.
    ''' </summary>
    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New FontEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
        Public Sub New()
            Buttons.Clear()
        End Sub
        Public Property Caption As String = ""
        Public Property LinkColor As Color = Color.Blue
        Public Property SingleClick As Boolean
        Public Property StartKey As DevExpress.Utils.KeyShortcut
        Public Property BrowserWindowStyle As Diagnostics.ProcessWindowStyle
        Public Event OpenLink As OpenLinkEventHandler
        Protected Friend Sub RaiseOpenLink(sender As Object, e As OpenLinkEventArgs)
            RaiseEvent OpenLink(sender, e)
        End Sub
        Public Overrides Function GetDisplayText(format As FormatInfo, editValue As Object) As String
            If Caption <> "" Then Return Caption
            Return MyBase.GetDisplayText(format, editValue)
        End Function
        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "HyperLinkEdit"
            End Get
        End Property
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New HyperLinkEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>
    ''' Neither progress bar below overrides EditorTypeName, so both report BaseEdit. DevExpress
    ''' reports ProgressBarControl and MarqueeProgressBarControl.
    ''' </summary>
    Public Class RepositoryItemBaseProgressBar
        Inherits RepositoryItem
        Public Property ShowTitle As Boolean
        Public Property PercentView As Boolean = True
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ProgressViewStyle As Integer
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItemBaseProgressBar
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property [Step] As Integer = 10
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New ProgressBarControl
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItemBaseProgressBar
        Public Property MarqueeAnimationSpeed As Integer = 100
        Public Property Stopped As Boolean
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New MarqueeProgressBarControl
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    Public Class RepositoryItemRichTextEdit
        Inherits RepositoryItem
        Public Property DocumentFormat As Integer
        Public Property MaxHeight As Integer
        Public Property CustomHeight As Integer
        ''' <summary>
        ''' This creates a plain MemoEdit that holds text only. DevExpress's rich-text item creates
        ''' a RichTextEdit that renders formatted documents in the given DocumentFormat.
        ''' </summary>
        Public Overrides Function CreateEditor() As BaseEdit
            Dim ed As New MemoEdit
            ed.UseProperties(Me)
            Return ed
        End Function
    End Class

    ''' <summary>
    ''' Without a CreateEditor of its own, this item builds a ButtonEdit and never shows
    ''' PopupControl. In DevExpress, a PopupContainerEdit drops down the assigned
    ''' PopupContainerControl.
    ''' </summary>
    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase
        Public Property PopupControl As PopupContainerControl
        Public Property ShowPopupCloseButton As Boolean = True
        Public Property CloseOnOuterMouseClick As Boolean = True
    End Class
End Namespace
