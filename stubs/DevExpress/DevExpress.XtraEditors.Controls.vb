' Plain stand-in for the DevExpress.XtraEditors.Controls namespace of the DevExpress WinForms suite:
' editor buttons, item collections, editor enums and event arguments.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>
    ''' Imitates the DevExpress editor controls namespace with plain enums, editor buttons,
    ''' notifying item collections, list item classes and event argument types. Each item class
    ''' returns its display text from ToString: the description when one is set, otherwise the value
    ''' converted to a string. EditorButtonCollection writes itself into each button's Collection
    ''' field when the button is inserted or set, and clears that field on removal, so
    ''' EditorButton.Index can look up the button's position. NotifyingItemCollection counts nested
    ''' BeginUpdate calls and holds back every CollectionChanged event while the count is above
    ''' zero. The EndUpdate call that brings the count back to zero raises a single Refresh event
    ''' instead. AddRange and AddEnum wrap their additions in one such pair, so a bulk fill raises
    ''' one event and not one per item.
    ''' </summary>
    Public Enum ButtonPredefines
        Glyph
        Down
        Up
        Left
        Right
        Ellipsis
        Delete
        OK
        Plus
        Minus
        Redo
        Undo
        Combo
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        Close
        DropDown
        Search
        Clear
    End Enum
    Public Enum TextEditStyles
        Standard
        HideTextEditor
        DisableTextEditor
    End Enum
    Public Enum BorderStyles
        [Default]
        NoBorder
        Simple
        Flat
        HotFlat
        UltraFlat
        Style3D
        Office2003
    End Enum
    Public Enum PictureSizeMode
        Clip
        Stretch
        Zoom
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum
    Public Enum PictureStoreMode
        [Default]
        [Object]
        ByteArray
        Image
    End Enum
    Public Enum StyleIndeterminate
        Grayed
        Checked
        Unchecked
        Inactive
    End Enum
    Public Enum CheckStyles
        Standard
        Radio
        UserDefined
    End Enum
    Public Enum SearchMode
        OnlyInPopup
        AutoComplete
        AutoFilter
        AutoSearch
    End Enum
    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum
    Public Enum ExceptionMode
        DisplayError
        ThrowException
        NoAction
        Ignore
    End Enum
    Public Enum PopupCloseMode
        Normal
        Cancel
        Immediate
        ButtonClick
        CloseUpKey
    End Enum
    Public Enum BestFitMode
        None
        BestFit
        BestFitResizePopup
    End Enum
    Public Enum ShowDropDown
        SingleClick
        DoubleClick
        Never
    End Enum
    Public Enum HighlightStyle
        [Default]
        Standard
        Skinned
    End Enum

    Public Enum StringId
        BarAndDockControlLocalizationHideCaption
        BarAndDockingLocalizationCustomizeCaption
        BarAndDockingLocalizationCustomizeCommandsPage
        BarAndDockingLocalizationCustomizeOptionsPage
        BarAndDockingLocalizationCustomizeToolbarPages
        BarAndDockingLocalizationMenuAnimation
        BarAndDockingLocalizationMenuAnimationFade
        BarAndDockingLocalizationMenuAnimationNone
        BarAndDockingLocalizationMenuAnimationSlide
        BarAndDockingLocalizationMenuAnimationSystem
        BarAndDockingLocalizationMenuAnimationUnfold
        BarAndDockingLocalizationResetUsageDataCaption
        BarAndDockingLocalizationResetUsageDataQuestion
        BarAndDockingLocalizationShowFullMenusAfterDelay
        CancelButton
        ColorPickCustomText
        ColorPickDefaultText
        ColorPickNoColorText
        EditTableCellCornerTooltip
        GridColumnsCustomizationText
        GridGroupByControlRemoveColumn
        GridGroupPanelText
        InplaceTextEditSelectVisibleObjectsWhereClauseCaption
        InplaceTextEditSelectVisibleObjectsWhereClauseNoFields
        InplaceTextEditSelectVisibleObjectsWhereClauseText
        LookUpEditValueIsNull
        MessageBoxDefaultButtonCaption1
        MessageBoxDefaultButtonCaption2
        MessageBoxDefaultButtonCaption3
        NavPaneMoreButtonText
        NavPaneOverflowPanelAddRemoveButtons
        NavPaneOverflowPanelShowFewerButtons
        NavPaneOverflowPanelShowMoreButtons
        NoButton
        OKButton
        PictureEditMenuCopy
        PictureEditMenuCut
        PictureEditMenuDelete
        PictureEditMenuLoad
        PictureEditMenuPaste
        PictureEditMenuSave
        RatingBetterThanAverage
        RatingFifth
        RatingFirst
        RatingFourth
        RatingOf
        RatingSecond
        RatingThird
        RatingWorseThanAverage
        RatingWorst
        RichEditAllCommandsMenuBorderAndShading
        RichEditAllCommandsMenuDateAndTime
        RichEditAllCommandsMenuFont
        RichEditAllCommandsMenuPageSetup
        RichEditCannotDirectlyModifyProtectedDocument
        RichEditCellOverlapWith
        RichEditCommandMenuCopy
        RichEditCommandMenuCut
        RichEditCommandMenuPaste
        RichEditDocumentProtectedByMacro
        RichEditEditTableCellsTooltip
        RichEditFieldCanNotBeCreated
        RichEditHyperlinkMustHaveInterval
        RichEditHyperlinkTooltipFormat
        RichEditMailMergeIncorrectQuotes
        RichEditNewTableMenuColumnsCount
        RichEditNewTableMenuRowsCount
        RichEditParagraphNewAlarm
        RichEditStringTooLong
        RichEditTableOperationNotAllowed
        SchedulerAllDayEvent
        SchedulerDateTimeOverlap
        SchedulerFmtHours
        SchedulerFmtMinute
        SchedulerFmtMinutes
        SchedulerFmtOneHour
        SchedulerHour
        SchedulerHourAny
        SchedulerHourNone
        SchedulerLessonSubjectIsTooLong
        SchedulerMinute
        SchedulerMinuteAny
        SchedulerMinuteNone
        SchedulerRecurrenceInvalidDailyPeriodicity
        XtraFileImportWizardCsvFilter
        XtraFileImportWizardExcelFilter
        XtraFileImportWizardFixWidthTextFilter
        XtraFileImportWizardTabTextFilter
        XtraMessageBoxAbortButtonText
        XtraMessageBoxCancelButtonText
        XtraMessageBoxIgnoreButtonText
        XtraMessageBoxNoButtonText
        XtraMessageBoxOkButtonText
        XtraMessageBoxRetryButtonText
        XtraMessageBoxYesButtonText
        YesButton
    End Enum

    ''' <summary>Texts of the editors (the product supplies its own through Active).</summary>
    Public Class Localizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of StringId)
    End Class

    ''' <summary>One button of a button edit.</summary>
    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String)
            Me.Kind = kind : Me.Caption = caption
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image)
            Me.Kind = kind : Me.Caption = caption : Me.Width = width : Me.Enabled = enabled : Me.Visible = visible : Me.IsLeft = isLeft
            Me.ImageLocation = imageLocation : Me.Image = image
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As AppearanceObject)
            Me.New(kind, caption, width, enabled, visible, isLeft, imageLocation, image)
            Me.Shortcut = shortcut
            If appearance IsNot Nothing Then Me.Appearance.Assign(appearance)
        End Sub
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean, imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As AppearanceObject, toolTip As String, tag As Object, superTip As SuperToolTip, enableImageTransparency As Boolean)
            Me.New(kind, caption, width, enabled, visible, isLeft, imageLocation, image, shortcut, appearance)
            Me.ToolTip = toolTip : Me.Tag = tag : Me.SuperTip = superTip
        End Sub
        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property IsLeft As Boolean
        Public Property Image As Image
        Public Property ImageLocation As ImageLocation = ImageLocation.MiddleCenter
        Public Property Shortcut As DevExpress.Utils.KeyShortcut
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property IsDefaultButton As Boolean
        Public ReadOnly Property Index As Integer
            Get
                Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
            End Get
        End Property
        Friend Collection As EditorButtonCollection
        ''' <summary>The face text of the plain button that shows this editor button.</summary>
        Public Function DisplayText() As String
            ' DevExpress paints a skin glyph for each predefined Kind, while this stub only gives
            ' text for a plain button face. A set Caption always wins, and each Kind is mapped to
            ' a short symbol. For example, Kind SpinDown with an empty Caption gives "-". A Glyph
            ' button that has an Image gives an empty string, so the image shows alone, and any
            ' Kind not listed falls back to "...".
            If Caption <> "" Then Return Caption
            Select Case Kind
                Case ButtonPredefines.Combo, ButtonPredefines.Down, ButtonPredefines.DropDown : Return "v"
                Case ButtonPredefines.Up : Return "^"
                Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                Case ButtonPredefines.Plus, ButtonPredefines.SpinUp : Return "+"
                Case ButtonPredefines.Minus, ButtonPredefines.SpinDown : Return "-"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "X"
                Case ButtonPredefines.OK : Return "OK"
                Case ButtonPredefines.Glyph : Return If(Image Is Nothing, "...", "")
                Case Else : Return "..."
            End Select
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)
        Public Event CollectionChanged As CollectionChangeEventHandler
        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons : Add(b) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item) : item.Collection = Me
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Add, item))
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim b = Me(index)
            MyBase.RemoveItem(index) : b.Collection = Nothing
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Remove, b))
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            MyBase.SetItem(index, item) : item.Collection = Me
            RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, item))
        End Sub
        Public Function VisibleCount() As Integer
            Return Me.Where(Function(b) b.Visible).Count()
        End Function
    End Class

    ''' <summary>A list of items that raises CollectionChanged when it changes (base of the editors' item lists).</summary>
    Public Class NotifyingItemCollection(Of T)
        Inherits Collection(Of T)
        Private _lock As Integer
        Public Event CollectionChanged As CollectionChangeEventHandler
        Public Sub AddRange(items As T())
            BeginUpdate()
            For Each i In items : Add(i) : Next
            EndUpdate()
        End Sub
        Public Sub BeginUpdate()
            _lock += 1
        End Sub
        Public Sub EndUpdate()
            _lock -= 1 : If _lock = 0 Then OnChanged(CollectionChangeAction.Refresh, Nothing)
        End Sub
        Protected Sub OnChanged(action As CollectionChangeAction, item As Object)
            If _lock = 0 Then RaiseEvent CollectionChanged(Me, New CollectionChangeEventArgs(action, item))
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item) : OnChanged(CollectionChangeAction.Add, item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim i = Me(index)
            MyBase.RemoveItem(index) : OnChanged(CollectionChangeAction.Remove, i)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : OnChanged(CollectionChangeAction.Refresh, Nothing)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item) : OnChanged(CollectionChangeAction.Refresh, item)
        End Sub
    End Class

    Public Class ComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyingItemCollection(Of Object)
        Public Overloads Sub AddRange(items As ICollection)
            BeginUpdate()
            For Each i In items : Add(i) : Next
            EndUpdate()
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Public Sub New()
        End Sub
        Public Sub New(description As String)
            Me.Description = description : Value = description
        End Sub
        Public Sub New(description As String, value As Object)
            Me.Description = description : Me.Value = value
        End Sub
        Public Sub New(description As String, value As Object, imageIndex As Integer)
            Me.Description = description : Me.Value = value : Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(description As String, imageIndex As Integer)
            Me.Description = description : Me.Value = description : Me.ImageIndex = imageIndex
        End Sub
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits NotifyingItemCollection(Of ImageComboBoxItem)
        Public Function GetItem(value As Object) As ImageComboBoxItem
            Return Me.FirstOrDefault(Function(i) Object.Equals(i.Value, value) OrElse (i.Value IsNot Nothing AndAlso value IsNot Nothing AndAlso i.Value.ToString() = value.ToString()))
        End Function
        Public Overloads Sub Add(description As String, value As Object, imageIndex As Integer)
            Add(New ImageComboBoxItem(description, value, imageIndex))
        End Sub
        Public Sub AddEnum(enumType As Type)
            BeginUpdate()
            For Each v In [Enum].GetValues(enumType) : Add(New ImageComboBoxItem(v.ToString(), v)) : Next
            EndUpdate()
        End Sub
    End Class

    Public Class RadioGroupItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, enabled As Boolean)
            Me.New(value, description) : Me.Enabled = enabled
        End Sub
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingItemCollection(Of RadioGroupItem)
        Public Function GetItemIndexByValue(value As Object) As Integer
            For i = 0 To Count - 1
                If Object.Equals(Me(i).Value, value) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class ListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Tag As Object
        Public Overrides Function ToString() As String
            Return Convert.ToString(Value)
        End Function
    End Class

    Public Class CheckedListBoxItem
        Inherits ListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            MyBase.New(value)
        End Sub
        Public Sub New(value As Object, isChecked As Boolean)
            MyBase.New(value) : CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub
        Public Sub New(value As Object, description As String)
            MyBase.New(value) : Me.Description = description
        End Sub
        Public Sub New(value As Object, description As String, state As CheckState)
            MyBase.New(value) : Me.Description = description : CheckState = state
        End Sub
        Public Sub New(value As Object, state As CheckState)
            MyBase.New(value) : CheckState = state
        End Sub
        Public Property Description As String
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True
        Public Overrides Function ToString() As String
            Return If(String.IsNullOrEmpty(Description), Convert.ToString(Value), Description)
        End Function
    End Class

    Public Class ImageListBoxItem
        Inherits ListBoxItem
        Public Sub New()
        End Sub
        Public Sub New(value As Object)
            MyBase.New(value)
        End Sub
        Public Sub New(value As Object, imageIndex As Integer)
            MyBase.New(value) : Me.ImageIndex = imageIndex
        End Sub
        Public Sub New(value As Object, description As String, imageIndex As Integer)
            MyBase.New(value) : Me.Description = description : Me.ImageIndex = imageIndex
        End Sub
        Public Property ImageIndex As Integer = -1
        Public Property Description As String
        Public Overrides Function ToString() As String
            Return If(String.IsNullOrEmpty(Description), Convert.ToString(Value), Description)
        End Function
    End Class

    Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Me.FieldName = fieldName : Caption = fieldName
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName : Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, width As Integer)
            Me.FieldName = fieldName : Caption = fieldName : Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType, formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment)
            Me.FieldName = fieldName : Me.Caption = caption : Me.Width = width : Me.FormatType = formatType : Me.FormatString = formatString : Me.Visible = visible : Me.Alignment = alignment
        End Sub
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
        Public Property FormatType As DevExpress.Utils.FormatType
        Public Property FormatString As String = ""
        Public Property Alignment As DevExpress.Utils.HorzAlignment
        Public Property SortOrder As Integer
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits NotifyingItemCollection(Of LookUpColumnInfo)
        Default Public Overloads ReadOnly Property Item(fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Function VisibleCount() As Integer
            Return Me.Where(Function(c) c.Visible).Count()
        End Function
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class
    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class ProcessNewValueEventArgs
        Inherits EventArgs
        Public Sub New(displayValue As Object)
            Me.DisplayValue = displayValue
        End Sub
        Public Property DisplayValue As Object
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub ProcessNewValueEventHandler(sender As Object, e As ProcessNewValueEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As Object, newValue As Object)
            Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
        Public Sub New(oldValue As Object, newValue As Object, cancel As Boolean)
            MyBase.New(cancel) : Me.OldValue = oldValue : Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class
    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

    Public Class ConvertEditValueEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub ConvertEditValueEventHandler(sender As Object, e As ConvertEditValueEventArgs)

    Public Class CustomDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(value As Object, displayText As String)
            Me.Value = value : Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class
    Public Delegate Sub CustomDisplayTextEventHandler(sender As Object, e As CustomDisplayTextEventArgs)

    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class
    Public Delegate Sub BaseContainerValidateEditorEventHandler(sender As Object, e As BaseContainerValidateEditorEventArgs)

    Public Class InvalidValueExceptionEventArgs
        Inherits EventArgs
        Public Sub New(errorText As String, value As Object)
            Me.ErrorText = errorText : Me.Value = value
        End Sub
        Public Property ErrorText As String
        Public ReadOnly Property Value As Object
        Public Property ExceptionMode As ExceptionMode = ExceptionMode.DisplayError
        ''' <summary>
        ''' This stub never assigns the property, so it always reads Nothing, whereas in DevExpress
        ''' it carries the exception that caused the invalid value.
        ''' </summary>
        Public ReadOnly Property Exception As Exception
    End Class
    Public Delegate Sub InvalidValueExceptionEventHandler(sender As Object, e As InvalidValueExceptionEventArgs)

    Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Sub New(link As Object)
            EditValue = link
        End Sub
        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)

    Public Class ItemCheckingEventArgs
        Inherits CancelEventArgs
        Public Sub New(index As Integer, newValue As CheckState, oldValue As CheckState)
            Me.Index = index : Me.NewValue = newValue : Me.OldValue = oldValue
        End Sub
        Public ReadOnly Property Index As Integer
        Public Property NewValue As CheckState
        Public ReadOnly Property OldValue As CheckState
    End Class
    Public Delegate Sub ItemCheckingEventHandler(sender As Object, e As ItemCheckingEventArgs)

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index : Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class
    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    Public Class CloseUpEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Sub New(value As Object, accept As Boolean)
            Me.Value = value : AcceptValue = accept
        End Sub
        Public Property Value As Object
        Public Property AcceptValue As Boolean = True
        Public Property CloseMode As PopupCloseMode = PopupCloseMode.Normal
    End Class
    Public Delegate Sub CloseUpEventHandler(sender As Object, e As CloseUpEventArgs)

    Public Class ClosedEventArgs
        Inherits EventArgs
        Public Sub New(mode As PopupCloseMode)
            CloseMode = mode
        End Sub
        Public ReadOnly Property CloseMode As PopupCloseMode
    End Class
    Public Delegate Sub ClosedEventHandler(sender As Object, e As ClosedEventArgs)
End Namespace
