' Plain stand-in for the DevExpress.XtraEditors namespace of the DevExpress WinForms suite: forms,
' buttons, labels, panels and the editors, each over the nearest System.Windows.Forms control.
' An editor holds EditValue, shows it as text, and raises the editor events when the user acts.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors
    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum
    Public Enum ImageLocation
        [Default]
        TopCenter
        TopLeft
        TopRight
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
        BottomLeft
        BottomRight
    End Enum
    Public Enum LineLocation
        [Default]
        Left
        Right
        Top
        Bottom
        Center
    End Enum
    Public Enum LabelLineOrientation
        [Default]
        Horizontal
        Vertical
    End Enum
    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum
    ''' <summary>
    ''' No editor in this stub reads PopupFilterMode, and the combo and lookup lists are never
    ''' filtered as the user types. DevExpress filters the drop-down items by the typed text.
    ''' </summary>
    Public Enum PopupFilterMode
        [Default]
        StartsWith
        Contains
    End Enum
    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum
    Public Enum SplitPanelVisibility
        Both
        Panel1
        Panel2
    End Enum

    Public Interface IStyleController
        ReadOnly Property Appearance As AppearanceObject
        ReadOnly Property LookAndFeel As UserLookAndFeel
    End Interface

    ''' <summary>
    ''' No control in this stub reads its StyleController, so these appearances, look and feel and
    ''' border style reach no editor. In DevExpress, editors linked to a StyleController take their
    ''' appearance and border from it.
    ''' </summary>
    Public Class StyleController
        Inherits Component
        Implements IStyleController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject Implements IStyleController.Appearance
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceDropDown As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me) Implements IStyleController.LookAndFeel
        Public Property BorderStyle As BorderStyles
    End Class

    ''' <summary>Shared tooltip that serves the ToolTip property of the plain controls.</summary>
    Friend Module ToolTips
        Friend ReadOnly Tip As New ToolTip
    End Module

    Public Class XtraForm
        Inherits Form
        Public Sub New()
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AllowFormSkin As Boolean = True
        Public Property AllowMdiBar As Boolean
        Public Property FormBorderEffect As Integer
        ''' <summary>
        ''' HtmlText is only the plain form caption here, so any tags appear literally. XtraForm in
        ''' DevExpress renders HTML-tagged text in the title bar.
        ''' </summary>
        Public Property HtmlText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    ''' <summary>XtraMessageBox shows a plain MessageBox.</summary>
    Public NotInheritable Class XtraMessageBox
        ''' <summary>
        ''' These three are stored and never read in this stub. In DevExpress they control whether
        ''' the message box takes the skin, renders HTML tags in its text and wraps its text.
        ''' </summary>
        Public Shared Property AllowCustomLookAndFeel As Boolean
        Public Shared Property AllowHtmlText As Boolean
        Public Shared Property SmartTextWrap As Boolean
        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String) As DialogResult
            Return MessageBox.Show(owner, text)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function
        ''' <summary>
        ''' The lookAndFeel argument is ignored in this stub and a plain MessageBox appears.
        ''' DevExpress paints its message box with the given look and feel.
        ''' </summary>
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
        Public Shared Function Show(lookAndFeel As UserLookAndFeel, owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function
    End Class

    Public Class SimpleButton
        Inherits BaseButton
    End Class

    Public Class BaseButton
        Inherits Button
        Public Sub New()
            UseVisualStyleBackColor = True
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public Property StyleController As IStyleController
        Public Property ButtonStyle As BorderStyles
        Public Property AllowFocus As Boolean
            Get
                Return GetStyle(ControlStyles.Selectable)
            End Get
            Set(value As Boolean)
                SetStyle(ControlStyles.Selectable, value)
            End Set
        End Property
        Public Property ShowFocusRect As DefaultBoolean
        Public Property AutoWidthInLayoutControl As Boolean
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property AllowHtmlTextInToolTip As DefaultBoolean
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property ImageToTextIndent As Integer
        ''' <summary>
        ''' Only the ToolTip string is ever shown, through one shared plain ToolTip. SuperTip,
        ''' ToolTipController, ToolTipTitle and ToolTipIconType are stored and never used, here and
        ''' in the other classes of this file. DevExpress displays super tips, titles and icons.
        ''' </summary>
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipController As ToolTipController
        Public Property ToolTipIconType As ToolTipIconType
        Public Property ToolTipTitle As String
        Private _imageLocation As ImageLocation
        Public Property ImageLocation As ImageLocation
            Get
                Return _imageLocation
            End Get
            Set(value As ImageLocation)
                _imageLocation = value
                ' Only TopCenter, MiddleLeft, MiddleRight and BottomCenter set a text-image
                ' relation. Every other value just centres the image and leaves TextImageRelation
                ' as it was. DevExpress places the image at each of the nine positions.
                Select Case value
                    Case ImageLocation.TopCenter : ImageAlign = ContentAlignment.TopCenter : TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageLocation.MiddleLeft : ImageAlign = ContentAlignment.MiddleLeft : TextImageRelation = TextImageRelation.ImageBeforeText
                    Case ImageLocation.MiddleRight : ImageAlign = ContentAlignment.MiddleRight : TextImageRelation = TextImageRelation.TextBeforeImage
                    Case ImageLocation.BottomCenter : ImageAlign = ContentAlignment.BottomCenter : TextImageRelation = TextImageRelation.TextAboveImage
                    Case Else : ImageAlign = ContentAlignment.MiddleCenter
                End Select
            End Set
        End Property
        Private _tip As String = ""
        Public Property ToolTip As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = value : ToolTips.Tip.SetToolTip(Me, value)
            End Set
        End Property
        Public Shadows Sub PerformClick()
            If Enabled Then OnClick(EventArgs.Empty)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Private _autoSize As LabelAutoSizeMode = LabelAutoSizeMode.Default
        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, AddressOf ApplyAppearance
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceHovered As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public Property StyleController As IStyleController
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        ''' <summary>
        ''' The line settings here are stored but no line is ever drawn. DevExpress LabelControl
        ''' draws a separator line when LineVisible is True.
        ''' </summary>
        Public Property LineVisible As Boolean
        Public Property LineColor As Color
        Public Property LineLocation As LineLocation
        Public Property LineOrientation As LabelLineOrientation
        Public Property LineStyle As Drawing2D.DashStyle
        Public Property ShowLineShadow As Boolean = True
        Public Property ImageAlignToText As ImageAlignToText
        ''' <summary>
        ''' AllowHtmlString has no effect in this stub, so tags in Text show as typed. DevExpress
        ''' renders the HTML formatting when it is True.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property UseMnemonic2 As Boolean
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipController As ToolTipController
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSize
            End Get
            Set(value As LabelAutoSizeMode)
                ' Vertical (like None) just turns AutoSize off, so the label keeps its size. In
                ' DevExpress, Vertical keeps the width and grows the height to fit wrapped text.
                _autoSize = value : AutoSize = (value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal)
            End Set
        End Property
        Private _tip As String = ""
        Public Property ToolTip As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = value : ToolTips.Tip.SetToolTip(Me, value)
            End Set
        End Property
        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            Appearance.ApplyTo(Me)
            If Appearance.Options.UseImage OrElse Appearance.Image IsNot Nothing Then Image = Appearance.Image
            If Appearance.TextOptions.HAlignment <> HorzAlignment.Default OrElse Appearance.TextOptions.VAlignment <> VertAlignment.Default Then TextAlign = Appearance.TextOptions.ContentAlignment()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ApplyAppearance(Me, EventArgs.Empty)
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>Base of the DevExpress controls: look and feel, tooltips and style controller are held.</summary>
    Public Class BaseControl
        Inherits Control
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public Property StyleController As IStyleController
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipController As ToolTipController
        Public Property ToolTipIconType As ToolTipIconType
        Public Property ToolTipTitle As String
        Public Property AllowHtmlTextInToolTip As DefaultBoolean
        Private _tip As String = ""
        Public Property ToolTip As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = value : ToolTips.Tip.SetToolTip(Me, value)
                For Each c As Control In Controls : ToolTips.Tip.SetToolTip(c, value) : Next
            End Set
        End Property
    End Class

    ''' <summary>Base of the editors. EditValue is the value; the inner WinForms control shows it.</summary>
    Public Class BaseEdit
        Inherits BaseControl
        Private _props As RepositoryItem
        Private _value As Object
        Private _old As Object
        Private _errorText As String = ""
        Protected _showing As Integer
        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Modified As EventHandler
        Public Event InvalidValue As InvalidValueExceptionEventHandler
        Public Event ParseEditValue As ConvertEditValueEventHandler
        Public Event FormatEditValue As ConvertEditValueEventHandler
        Public Event CustomDisplayText As CustomDisplayTextEventHandler

        Public Sub New()
            SetStyle(ControlStyles.Selectable, True)
            Size = DefaultSize
            UseProperties(CreateRepositoryItem())
        End Sub
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 20)
            End Get
        End Property
        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItem
        End Function
        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _props
            End Get
        End Property
        ''' <summary>Makes this editor show and raise the events of the given settings (used by grid cells).</summary>
        Public Sub UseProperties(item As RepositoryItem)
            If _props IsNot Nothing Then RemoveHandler _props.PropertiesChanged, AddressOf OnPropertiesChangedHandler
            _props = item
            If item._owner Is Nothing Then item._owner = Me
            AddHandler item.PropertiesChanged, AddressOf OnPropertiesChangedHandler
            OnPropertiesChanged()
        End Sub
        Private Sub OnPropertiesChangedHandler(sender As Object, e As EventArgs)
            OnPropertiesChanged()
        End Sub
        ''' <summary>Applies the settings to the inner control and shows the value again.</summary>
        Protected Overridable Sub OnPropertiesChanged()
            If _props Is Nothing Then Return
            _props.Appearance.ApplyTo(Me)
            If Not IsEditingText Then UpdateDisplay()
        End Sub
        ''' <summary>True while the user types in the editor (its text is then left as typed).</summary>
        Protected Overridable ReadOnly Property IsEditingText As Boolean
            Get
                Return False
            End Get
        End Property
        Protected ReadOnly Property IsNullValue As Boolean
            Get
                Return _value Is Nothing OrElse _value Is DBNull.Value
            End Get
        End Property
        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return _props.EditorTypeName
            End Get
        End Property
        <Browsable(False)>
        Public Overridable Property EditValue As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                SetEditValue(value, True, False)
                IsModified = False
            End Set
        End Property
        Public ReadOnly Property OldEditValue As Object
            Get
                Return _old
            End Get
        End Property
        Public Property IsModified As Boolean
        Public Property EnterMoveNextControl As Boolean
        Public Property InplaceType As Integer
        Public Property BorderStyle As BorderStyles
        Public Property ErrorIcon As Image
        Public Property ErrorIconAlignment As ErrorIconAlignment
        Public Property CausesValidation2 As Boolean
        ''' <summary>
        ''' The error is shown only as this editor's tooltip in the shared tooltip, replacing any
        ''' ToolTip text. An empty or Nothing value clears it. ErrorIcon and ErrorIconAlignment are
        ''' never used. DevExpress shows an error icon beside the editor with the text as its hint.
        ''' </summary>
        Public Property ErrorText As String
            Get
                Return _errorText
            End Get
            Set(value As String)
                _errorText = If(value, "")
                ToolTips.Tip.SetToolTip(Me, _errorText)
            End Set
        End Property
        Public ReadOnly Property IsEditorActive As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property
        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property
        Public Overridable ReadOnly Property IsNeedFocus As Boolean
            Get
                Return True
            End Get
        End Property
        ''' <summary>Sets the value: EditValueChanging (may cancel), then shows it, then EditValueChanged.</summary>
        Protected Function SetEditValue(value As Object, updateDisplay As Boolean, byUser As Boolean) As Boolean
            If SameEditValue(_value, value) Then
                If updateDisplay Then Me.UpdateDisplay()
                Return True
            End If
            Dim e As New ChangingEventArgs(_value, value)
            RaiseEvent EditValueChanging(Me, e)
            _props.RaiseEditValueChanging(Me, e)
            If e.Cancel Then
                Me.UpdateDisplay()
                Return False
            End If
            _old = _value
            _value = e.NewValue
            If updateDisplay Then Me.UpdateDisplay()
            If byUser Then
                IsModified = True
                RaiseEvent Modified(Me, EventArgs.Empty)
                _props.RaiseModified(Me, EventArgs.Empty)
            End If
            OnEditValueChanged()
            Return True
        End Function
        Protected Shared Function SameEditValue(a As Object, b As Object) As Boolean
            If a Is b Then Return True
            If a Is Nothing OrElse b Is Nothing Then Return False
            If a.GetType() IsNot b.GetType() Then Return False
            Return a.Equals(b)
        End Function
        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            _props.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub
        ''' <summary>The text shown for the current value.</summary>
        Public Overridable Function GetDisplayText() As String
            If _props Is Nothing Then Return ""
            Dim v = _value
            Dim ce As New ConvertEditValueEventArgs(v)
            RaiseEvent FormatEditValue(Me, ce)
            _props.RaiseFormatEditValue(Me, ce)
            If ce.Handled Then v = ce.Value
            Dim t = _props.GetDisplayText(_props.DisplayFormat, v)
            Dim de As New CustomDisplayTextEventArgs(v, t)
            RaiseEvent CustomDisplayText(Me, de)
            Return de.DisplayText
        End Function
        Public ReadOnly Property DisplayText As String
            Get
                Return GetDisplayText()
            End Get
        End Property
        ''' <summary>The value a typed text stands for (ParseEditValue may answer it).</summary>
        Protected Overridable Function ParseText(text As String) As Object
            Dim ce As New ConvertEditValueEventArgs(text)
            RaiseEvent ParseEditValue(Me, ce)
            _props.RaiseParseEditValue(Me, ce)
            If ce.Handled Then Return ce.Value
            Return ParseTextCore(text)
        End Function
        Protected Overridable Function ParseTextCore(text As String) As Object
            Return text
        End Function
        ''' <summary>Shows the value in the inner control.</summary>
        Protected Overridable Sub UpdateDisplay()
            Invalidate()
        End Sub
        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                If _props Is Nothing OrElse IsNullValue Then Return ""
                Return GetDisplayText()
            End Get
            Set(value As String)
                If _props Is Nothing Then Return
                EditValue = ParseText(value)
            End Set
        End Property
        ''' <summary>Commits typed text; False (and InvalidValue) when it can't be taken.</summary>
        Public Overridable Function DoValidate() As Boolean
            Dim e As New CancelEventArgs
            OnValidating(e)
            Return Not e.Cancel
        End Function
        Protected Friend Sub RaiseInvalidValue(e As InvalidValueExceptionEventArgs)
            RaiseEvent InvalidValue(Me, e)
        End Sub
        Public Overridable Sub SelectAll()
        End Sub
        Public Overridable Sub Reset()
            EditValue = Nothing
        End Sub
        Public Sub SendKey(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub
        Public Overridable Sub CancelPopup()
        End Sub
        Public Overridable Sub ClosePopup()
        End Sub
        Public Overridable Sub ShowPopup()
        End Sub
        Public Sub RefreshEditValue()
            UpdateDisplay()
        End Sub
        Public Shadows Function Focus() As Boolean
            Dim inner = InnerControl()
            If inner IsNot Nothing AndAlso inner.CanFocus Then Return inner.Focus()
            Return MyBase.Focus()
        End Function
        ''' <summary>The hosted WinForms control that takes the user's input.</summary>
        Protected Overridable Function InnerControl() As Control
            Return Nothing
        End Function
        Private _redirecting As Boolean
        ''' <summary>Focus given to the editor goes on to its inner control; GotFocus/LostFocus are those of the inner control.</summary>
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            Dim inner = InnerControl()
            If inner IsNot Nothing AndAlso inner.CanFocus Then
                _redirecting = True
                Try
                    inner.Focus()
                Finally
                    _redirecting = False
                End Try
                Return
            End If
            MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            Dim inner = InnerControl()
            If _redirecting OrElse (inner IsNot Nothing AndAlso inner.Focused) Then Return
            MyBase.OnLostFocus(e)
        End Sub
        Private Sub InnerGotFocus(sender As Object, e As EventArgs)
            MyBase.OnGotFocus(e)
        End Sub
        Private Sub InnerLostFocus(sender As Object, e As EventArgs)
            MyBase.OnLostFocus(e)
        End Sub
        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            _props.RaiseEnter(Me, e)
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            _props.RaiseLeave(Me, e)
        End Sub
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            _props.RaiseValidating(Me, e)
        End Sub
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            OnPropertiesChanged()
        End Sub
        ''' <summary>Passes the inner control's keyboard and mouse events on as this editor's own.</summary>
        Protected Sub Forward(inner As Control)
            AddHandler inner.KeyDown, Sub(s, e)
                                          OnKeyDown(e)
                                          If Not e.Handled Then _props.RaiseKeyDown(Me, e)
                                          If Not e.Handled AndAlso e.KeyCode = Keys.Enter AndAlso EnterMoveNextControl AndAlso Parent IsNot Nothing Then
                                              Parent.SelectNextControl(Me, True, True, True, True) : e.Handled = True
                                          End If
                                      End Sub
            AddHandler inner.KeyUp, Sub(s, e)
                                        OnKeyUp(e)
                                        If Not e.Handled Then _props.RaiseKeyUp(Me, e)
                                    End Sub
            AddHandler inner.KeyPress, Sub(s, e)
                                           OnKeyPress(e)
                                           If Not e.Handled Then _props.RaiseKeyPress(Me, e)
                                       End Sub
            AddHandler inner.Click, Sub(s, e)
                                        OnClick(e)
                                        _props.RaiseClick(Me, e)
                                    End Sub
            AddHandler inner.DoubleClick, Sub(s, e)
                                              OnDoubleClick(e)
                                              _props.RaiseDoubleClick(Me, e)
                                          End Sub
            AddHandler inner.MouseDown, Sub(s, e)
                                            OnMouseDown(e)
                                            _props.RaiseMouseDown(Me, e)
                                        End Sub
            AddHandler inner.MouseUp, Sub(s, e)
                                          OnMouseUp(e)
                                          _props.RaiseMouseUp(Me, e)
                                      End Sub
            AddHandler inner.GotFocus, AddressOf InnerGotFocus
            AddHandler inner.LostFocus, AddressOf InnerLostFocus
            AddHandler inner.MouseMove, Sub(s, e) OnMouseMove(e)
            AddHandler inner.MouseEnter, Sub(s, e) OnMouseEnter(e)
            AddHandler inner.MouseLeave, Sub(s, e) OnMouseLeave(e)
        End Sub
    End Class

    ''' <summary>A one-line text editor over a TextBox.</summary>
    Public Class TextEdit
        Inherits BaseEdit
        Protected ReadOnly Box As New TextBox With {.Dock = DockStyle.Fill, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle}
        Public Sub New()
            Controls.Add(Box)
            Forward(Box)
            AddHandler Box.TextChanged, AddressOf BoxTextChanged
            AddHandler Box.Leave, Sub() CommitText()
            AddHandler Box.Enter, Sub()
                                      If IsNullValue AndAlso Box.Text <> "" AndAlso Box.Text = MyBase.Properties.NullText Then
                                          _showing += 1 : Box.Text = "" : _showing -= 1
                                      End If
                                  End Sub
            AddHandler Box.KeyDown, Sub(s, e)
                                        If e.KeyCode = Keys.Enter AndAlso Not Box.Multiline Then CommitText()
                                    End Sub
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property
        Protected Overrides Function InnerControl() As Control
            Return Box
        End Function
        Protected Overrides ReadOnly Property IsEditingText As Boolean
            Get
                Return Box IsNot Nothing AndAlso Box.Focused
            End Get
        End Property
        ''' <summary>While the user types into an editor that takes the text only when left, Text is the typed text.</summary>
        Public Overrides Property Text As String
            Get
                If Box IsNot Nothing AndAlso Not TakesTextAtOnce AndAlso IsEditingText Then Return Box.Text
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        ''' <summary>When typed text turns into the value at once (True), or only when the editor is left.</summary>
        Protected Overridable ReadOnly Property TakesTextAtOnce As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overridable ReadOnly Property TextEditable As Boolean
            Get
                Return True
            End Get
        End Property
        Private Sub BoxTextChanged(sender As Object, e As EventArgs)
            If Box Is Nothing Then Return
            OnTextChanged(EventArgs.Empty)
            If _showing > 0 Then Return
            If TakesTextAtOnce Then SetEditValue(ParseText(Box.Text), False, True)
        End Sub
        ''' <summary>Takes the typed text as the value (for editors that don't take it at once), then shows the value formatted.</summary>
        Protected Overridable Sub CommitText()
            If Box Is Nothing Then Return
            If Not TakesTextAtOnce AndAlso Box.Text <> GetDisplayText() Then SetEditValue(ParseText(Box.Text), False, True)
            If Not Box.Focused OrElse Not TakesTextAtOnce Then UpdateDisplay()
        End Sub
        Protected Overrides Function ParseTextCore(text As String) As Object
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            If p IsNot Nothing Then
                ' The mask here only steers parsing, and only for Numeric and DateTime types.
                ' Nothing limits or formats keystrokes while typing, and other mask types parse as
                ' plain text. DevExpress masks refuse characters that don't fit the mask.
                Select Case p.Mask.MaskType
                    Case MaskType.Numeric
                        Dim d As Decimal
                        If Decimal.TryParse(text, Globalization.NumberStyles.Any, Nothing, d) Then Return d
                        Return If(text.Trim() = "", Nothing, EditValue)
                    Case MaskType.DateTime, MaskType.DateTimeAdvancingCaret
                        Dim dt As Date
                        If Date.TryParse(text, dt) Then Return dt
                        Return If(text.Trim() = "", Nothing, EditValue)
                End Select
            End If
            If text = "" AndAlso (EditValue Is Nothing OrElse EditValue Is DBNull.Value) Then Return EditValue
            Return text
        End Function
        Protected Overrides Sub UpdateDisplay()
            If Box Is Nothing OrElse MyBase.Properties Is Nothing Then Return
            _showing += 1
            Try
                Dim t = GetDisplayText()
                If Box.Text <> t Then Box.Text = t
            Finally
                _showing -= 1
            End Try
        End Sub
        Protected Overrides Sub OnPropertiesChanged()
            If Box Is Nothing Then Return
            Dim p = TryCast(MyBase.Properties, RepositoryItemTextEdit)
            If p IsNot Nothing Then
                ' A MaxLength of 0 becomes a 32767-character cap in this stub. In DevExpress, 0
                ' means the length is not limited.
                Box.MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
                Box.PasswordChar = p.PasswordChar
                Box.UseSystemPasswordChar = p.UseSystemPasswordChar
                Box.CharacterCasing = p.CharacterCasing
                Box.HideSelection = p.HideSelection
            End If
            Box.ReadOnly = MyBase.Properties.ReadOnly OrElse Not TextEditable
            Box.TabStop = MyBase.Properties.AllowFocused
            With MyBase.Properties.Appearance
                ' A transparent editor shows what is behind it; the text box can't, so it keeps its own colour.
                If .Options.UseBackColor AndAlso Not .BackColor.IsEmpty AndAlso .BackColor.A = 255 Then Box.BackColor = .BackColor
                If .Options.UseForeColor AndAlso Not .ForeColor.IsEmpty Then Box.ForeColor = .ForeColor
                If .Options.UseFont AndAlso .FontSet Then Box.Font = .Font
                If .Options.UseTextOptions Then Box.TextAlign = If(.TextOptions.HAlignment = HorzAlignment.Far, HorizontalAlignment.Right, If(.TextOptions.HAlignment = HorzAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            End With
            MyBase.OnPropertiesChanged()
        End Sub
        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            If Box IsNot Nothing AndAlso BackColor.A = 255 Then Box.BackColor = BackColor
        End Sub
        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            If Box IsNot Nothing Then Box.ForeColor = ForeColor
        End Sub
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If Box IsNot Nothing Then Box.Font = Font
        End Sub
        Public Overrides Sub SelectAll()
            Box.SelectAll()
        End Sub
        Public Property SelectionStart As Integer
            Get
                Return Box.SelectionStart
            End Get
            Set(value As Integer)
                Box.SelectionStart = value
            End Set
        End Property
        Public Property SelectionLength As Integer
            Get
                Return Box.SelectionLength
            End Get
            Set(value As Integer)
                Box.SelectionLength = value
            End Set
        End Property
        Public Property SelectedText As String
            Get
                Return Box.SelectedText
            End Get
            Set(value As String)
                Box.SelectedText = value
            End Set
        End Property
        Public ReadOnly Property MaskBox As TextBox
            Get
                Return Box
            End Get
        End Property
        Public Overloads Sub [Select](start As Integer, length As Integer)
            Box.Select(start, length)
        End Sub
        Public Sub DeselectAll()
            Box.SelectionLength = 0
        End Sub
        Public Sub Copy()
            Box.Copy()
        End Sub
        Public Sub Cut()
            Box.Cut()
        End Sub
        Public Sub Paste()
            Box.Paste()
        End Sub
        Public Sub Undo()
            Box.Undo()
        End Sub
        Public Sub ScrollToCaret()
            Box.ScrollToCaret()
        End Sub
        Public Overrides Function DoValidate() As Boolean
            CommitText()
            Return MyBase.DoValidate()
        End Function
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            Box.Multiline = True
            Box.ScrollBars = ScrollBars.Vertical
            Box.AcceptsReturn = True
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMemoEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(100, 96)
            End Get
        End Property
        Protected Overrides Sub OnPropertiesChanged()
            If Box Is Nothing Then Return
            Dim p = Properties
            If p IsNot Nothing Then
                Box.ScrollBars = p.ScrollBars : Box.WordWrap = p.WordWrap : Box.AcceptsReturn = p.AcceptsReturn : Box.AcceptsTab = p.AcceptsTab
            End If
            MyBase.OnPropertiesChanged()
        End Sub
        Public Property Lines As String()
            Get
                Return Box.Lines
            End Get
            Set(value As String())
                Text = String.Join(Environment.NewLine, value)
            End Set
        End Property
    End Class

    ''' <summary>A text editor with buttons (plain Buttons at its side); pressing one raises ButtonPressed and ButtonClick.</summary>
    Public Class ButtonEdit
        Inherits TextEdit
        Private ReadOnly _buttonPanel As New Panel With {.Dock = DockStyle.Right, .Width = 0}
        Private _buttonsOf As EditorButtonCollection
        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler
        Public Sub New()
            Controls.Add(_buttonPanel)
            _buttonPanel.SendToBack()
            Box.BringToFront()
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property TextEditable As Boolean
            Get
                Return Properties Is Nothing OrElse Properties.TextEditStyle = TextEditStyles.Standard
            End Get
        End Property
        Protected Overrides Sub OnPropertiesChanged()
            If _buttonPanel Is Nothing Then Return
            Dim p = Properties
            If p IsNot Nothing Then
                If _buttonsOf IsNot p.Buttons Then
                    If _buttonsOf IsNot Nothing Then RemoveHandler _buttonsOf.CollectionChanged, AddressOf ButtonsChanged
                    _buttonsOf = p.Buttons
                    AddHandler _buttonsOf.CollectionChanged, AddressOf ButtonsChanged
                End If
                BuildButtons()
            End If
            MyBase.OnPropertiesChanged()
        End Sub
        Private Sub ButtonsChanged(sender As Object, e As CollectionChangeEventArgs)
            BuildButtons()
        End Sub
        Private Sub BuildButtons()
            _buttonPanel.Controls.Clear()
            Dim hide = Properties.TextEditStyle = TextEditStyles.HideTextEditor
            Box.Visible = Not hide
            For Each eb In Properties.Buttons.Reverse()
                If eb.Visible Then AddButtonControls(eb, hide)
            Next
            _buttonPanel.Dock = If(hide, DockStyle.Fill, DockStyle.Right)
            _buttonPanel.Width = _buttonPanel.Controls.Cast(Of Control).Sum(Function(c) c.Width)
        End Sub
        ''' <summary>Adds the plain button(s) that show one editor button.</summary>
        Protected Overridable Sub AddButtonControls(eb As EditorButton, fill As Boolean)
            ' Each editor button is a plain small Button showing its DisplayText. DevExpress draws
            ' the glyph of the button Kind, such as the ellipsis or drop-down arrow.
            AddButtonControl(eb, eb.DisplayText(), fill, Sub() PerformClick(eb))
        End Sub
        Protected Sub AddButtonControl(eb As EditorButton, text As String, fill As Boolean, click As Action)
            Dim b As New SideButton With {.Text = text, .Image = eb.Image, .Tag = eb, .TabStop = False, .Enabled = eb.Enabled AndAlso Not Properties.ReadOnly, .Padding = Padding.Empty,
                                      .Dock = If(fill, DockStyle.Fill, DockStyle.Right), .FlatStyle = FlatStyle.Standard, .Font = New Font(FontFamily.GenericSansSerif, 7)}
            b.Width = If(eb.Width > 0, eb.Width, Math.Max(20, TextRenderer.MeasureText(text, b.Font).Width + 8))
            If eb.ToolTip <> "" Then ToolTips.Tip.SetToolTip(b, eb.ToolTip)
            AddHandler b.Click, Sub() click()
            _buttonPanel.Controls.Add(b)
        End Sub
        ''' <summary>Acts as if the user pressed the button.</summary>
        Public Sub PerformClick(button As EditorButton)
            If button Is Nothing OrElse Not button.Enabled Then Return
            Dim e As New ButtonPressedEventArgs(button)
            ' ButtonPressed and ButtonClick are raised one right after the other on the click.
            ' DevExpress raises ButtonPressed when the button goes down and ButtonClick when it is
            ' released over it.
            OnButtonPressed(e)
            RaiseEvent ButtonClick(Me, e)
            Properties.RaiseButtonClick(Me, e)
        End Sub
        Protected Overridable Sub OnButtonPressed(e As ButtonPressedEventArgs)
            RaiseEvent ButtonPressed(Me, e)
            Properties.RaiseButtonPressed(Me, e)
        End Sub
    End Class

    ''' <summary>An editor's side button: clicking it leaves the focus in the editor.</summary>
    Friend Class SideButton
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    ''' <summary>The list of a drop-down: clicking it leaves the focus (and the keyboard) in the editor.</summary>
    Friend Class PopupList
        Inherits ListBox
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    ''' <summary>A button editor that drops a list (or calendar) down under itself.</summary>
    Public Class PopupBaseEdit
        Inherits ButtonEdit
        Private _drop As Panel
        Public Event Popup As EventHandler
        Public Event QueryPopUp As CancelEventHandler
        ''' <summary>
        ''' QueryCloseUp is never raised in this stub, so a handler can't keep the drop-down open.
        ''' DevExpress raises it before closing and stays open when it is cancelled.
        ''' </summary>
        Public Event QueryCloseUp As CancelEventHandler
        Public Event CloseUp As CloseUpEventHandler
        Public Event Closed As ClosedEventHandler
        Public Sub New()
            AddHandler Box.KeyDown, Sub(s, e)
                                        If ListKey(e.KeyCode) Then e.Handled = True : e.SuppressKeyPress = True : Return
                                        If (e.KeyCode = Keys.Down AndAlso e.Alt) OrElse e.KeyCode = Keys.F4 Then ShowPopup() : e.Handled = True
                                    End Sub
            AddHandler Box.Click, Sub()
                                      If Not TextEditable AndAlso Not MyBase.Properties.ReadOnly Then ShowPopup()
                                  End Sub
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return TryCast(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property
        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return _drop IsNot Nothing AndAlso _drop.Visible
            End Get
        End Property
        Protected Overrides Sub OnButtonPressed(e As ButtonPressedEventArgs)
            MyBase.OnButtonPressed(e)
            Select Case e.Button.Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down
                    If IsPopupOpen Then ClosePopup() Else ShowPopup()
            End Select
        End Sub
        ''' <summary>The control shown in the drop-down; Nothing when this editor has none.</summary>
        Protected Overridable Function CreatePopupControl() As Control
            Return Nothing
        End Function
        Public Overrides Sub ShowPopup()
            If MyBase.Properties.ReadOnly OrElse Not Enabled Then Return
            Dim q As New CancelEventArgs
            RaiseEvent QueryPopUp(Me, q)
            Properties.RaiseQueryPopUp(Me, q)
            If q.Cancel Then Return
            CloseDrop()
            Dim content = CreatePopupControl()
            If content Is Nothing Then Return
            If Not Properties.PopupFormMinSize.IsEmpty Then content.Size = New Size(Math.Max(content.Width, Properties.PopupFormMinSize.Width), Math.Max(content.Height, Properties.PopupFormMinSize.Height))
            If Not Properties.PopupFormSize.IsEmpty Then content.Size = Properties.PopupFormSize
            Dim f = FindForm()
            ' The drop-down is a Panel added to the form, so without a form nothing drops down.
            ' Its height is cut to the room above or below the editor. For example, a 200-pixel
            ' list with 150 pixels below and 80 above gets 150 pixels below. DevExpress shows its
            ' popup in a separate window that may extend past the form.
            If f Is Nothing Then Return
            ' The drop-down is a panel on top of the form, under (or above) the editor, kept inside the form.
            Dim area = f.ClientRectangle
            Dim at = f.PointToClient(PointToScreen(Point.Empty))
            Dim sz As New Size(Math.Min(content.Width, area.Width), content.Height)
            Dim below = area.Bottom - (at.Y + Height), above = at.Y - area.Top
            Dim y As Integer
            If sz.Height <= below OrElse below >= above Then
                sz.Height = Math.Min(sz.Height, below) : y = at.Y + Height
            Else
                sz.Height = Math.Min(sz.Height, above) : y = at.Y - sz.Height
            End If
            _drop = New Panel With {.Size = sz, .Location = New Point(Math.Max(area.Left, Math.Min(at.X, area.Right - sz.Width)), y)}
            content.Dock = DockStyle.Fill
            _drop.Controls.Add(content)
            f.Controls.Add(_drop)
            _drop.BringToFront()
            RaiseEvent Popup(Me, EventArgs.Empty)
            Properties.RaisePopup(Me)
            If TypeOf content Is ListBox Then Box.Focus() Else content.Focus()
        End Sub
        ''' <summary>Closes the drop-down once the focus is neither in it nor in the editor.</summary>
        Private Sub CheckPopupFocus()
            If _drop Is Nothing OrElse Not IsHandleCreated Then Return
            BeginInvoke(New Action(Sub()
                                       If _drop Is Nothing Then Return
                                       If _drop.ContainsFocus OrElse ContainsFocus Then Return
                                       CloseDrop()
                                   End Sub))
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            CheckPopupFocus()
        End Sub
        ''' <summary>Closes the drop-down taking the value chosen in it (CloseUp may refuse it).</summary>
        Protected Sub AcceptPopupValue(value As Object)
            ' CloseUp is raised only here, when a value is picked. Escape, ClosePopup, CancelPopup
            ' and leaving the editor close the drop-down without it. DevExpress raises CloseUp on
            ' each close, with AcceptValue False when the popup is cancelled.
            Dim e As New CloseUpEventArgs(value, True)
            RaiseEvent CloseUp(Me, e)
            Properties.RaiseCloseUp(Me, e)
            CloseDrop()
            If e.AcceptValue Then SetEditValue(e.Value, True, True)
            Box.Focus()
        End Sub
        Private Sub CloseDrop()
            _list = Nothing
            If _drop Is Nothing Then Return
            Dim d = _drop
            _drop = Nothing
            If d.Parent IsNot Nothing Then d.Parent.Controls.Remove(d)
            d.Dispose()
            ' The close mode is always Normal, even when CancelPopup or Escape closed the
            ' drop-down. DevExpress reports Cancel for a cancelled popup.
            Dim ce As New ClosedEventArgs(PopupCloseMode.Normal)
            RaiseEvent Closed(Me, ce)
            Properties.RaiseClosed(Me, ce)
        End Sub
        Public Overrides Sub ClosePopup()
            CloseDrop()
        End Sub
        Public Overrides Sub CancelPopup()
            CloseDrop()
        End Sub
        ''' <summary>A plain list for a drop-down: Enter or a click picks.</summary>
        Protected Function CreateListPopup(items As IEnumerable, selected As Integer, pick As Action(Of Integer)) As ListBox
            Dim lb As New PopupList With {.IntegralHeight = False, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle, .Font = Font}
            For Each i In items : lb.Items.Add(If(i, "")) : Next
            lb.Width = Math.Max(Width, 120)
            Dim rowHeight = Math.Max(lb.ItemHeight, TextRenderer.MeasureText("Ag", lb.Font).Height + 2)
            lb.Height = Math.Min(Math.Max(lb.Items.Count, 1), 10) * rowHeight + 6
            If selected >= 0 AndAlso selected < lb.Items.Count Then lb.SelectedIndex = selected
            AddHandler lb.MouseClick, Sub(s, e)
                                          Dim i = lb.IndexFromPoint(e.Location)
                                          If i >= 0 Then pick(i)
                                      End Sub
            AddHandler lb.KeyDown, Sub(s, e) e.Handled = ListKey(e.KeyCode)
            _list = lb
            _pick = pick
            Return lb
        End Function
        Private _list As ListBox
        Private _pick As Action(Of Integer)
        ''' <summary>Keys for an open list (also typed in the editor, which keeps the focus): arrows move, Enter picks, Escape closes.</summary>
        Private Function ListKey(key As Keys) As Boolean
            If _list Is Nothing OrElse Not IsPopupOpen Then Return False
            Select Case key
                Case Keys.Down : If _list.SelectedIndex < _list.Items.Count - 1 Then _list.SelectedIndex += 1
                Case Keys.Up : If _list.SelectedIndex > 0 Then _list.SelectedIndex -= 1
                Case Keys.Enter : If _list.SelectedIndex >= 0 Then _pick(_list.SelectedIndex) Else ClosePopup()
                Case Keys.Escape : ClosePopup()
                Case Else : Return False
            End Select
            Return True
        End Function
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then CloseDrop()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A text editor with a drop-down list of Properties.Items; EditValue is the item (or the typed text).</summary>
    Public Class ComboBoxEdit
        Inherits PopupBaseEdit
        Private _lastIndex As Integer = -1
        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler
        Public Sub New()
            AddHandler Box.KeyDown, Sub(s, e)
                                        If e.Alt OrElse IsPopupOpen OrElse MyBase.Properties.ReadOnly Then Return
                                        If e.KeyCode = Keys.Down AndAlso SelectedIndex < ItemCount - 1 Then SelectByUser(SelectedIndex + 1) : e.Handled = True
                                        If e.KeyCode = Keys.Up AndAlso SelectedIndex > 0 Then SelectByUser(SelectedIndex - 1) : e.Handled = True
                                    End Sub
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemComboBox
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return TryCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property
        Protected Overridable ReadOnly Property ItemCount As Integer
            Get
                Return Properties.Items.Count
            End Get
        End Property
        Protected Overridable Function ItemValue(index As Integer) As Object
            Return Properties.Items(index)
        End Function
        Protected Overridable Function ItemTexts() As IEnumerable
            Return Properties.Items.Cast(Of Object).Select(Function(i) Convert.ToString(i))
        End Function
        Public Overridable Property SelectedIndex As Integer
            Get
                For i = 0 To ItemCount - 1
                    If Object.Equals(ItemValue(i), EditValue) Then Return i
                Next
                If EditValue IsNot Nothing Then
                    For i = 0 To ItemCount - 1
                        If Convert.ToString(ItemValue(i)) = Convert.ToString(EditValue) Then Return i
                    Next
                End If
                Return -1
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < ItemCount, ItemValue(value), Nothing)
            End Set
        End Property
        Public Property SelectedItem As Object
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, ItemValue(i), Nothing)
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property
        Private Sub SelectByUser(index As Integer)
            SetEditValue(ItemValue(index), True, True)
            Box.SelectAll()
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
                RaiseItemIndexChanged()
            End If
        End Sub
        Protected Overridable Sub RaiseItemIndexChanged()
            Dim p = TryCast(MyBase.Properties, RepositoryItemComboBox)
            If p IsNot Nothing Then p.RaiseSelectedIndexChanged(Me)
        End Sub
        Protected Overrides Function CreatePopupControl() As Control
            Return CreateListPopup(ItemTexts(), SelectedIndex, Sub(i) AcceptPopupValue(ItemValue(i)))
        End Function
        Protected Overrides Function ParseTextCore(text As String) As Object
            For i = 0 To ItemCount - 1
                If Convert.ToString(ItemValue(i)) = text Then Return ItemValue(i)
            Next
            Return MyBase.ParseTextCore(text)
        End Function
    End Class

    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemImageComboBox With {.TextEditStyle = TextEditStyles.DisableTextEditor}
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return TryCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property
        Protected Overrides ReadOnly Property ItemCount As Integer
            Get
                Return Properties.Items.Count
            End Get
        End Property
        Protected Overrides Function ItemValue(index As Integer) As Object
            Return Properties.Items(index).Value
        End Function
        ''' <summary>
        ''' The list shows only each item's Description, and no image is drawn, here or in the edit
        ''' box. DevExpress shows each item's image next to its text.
        ''' </summary>
        Protected Overrides Function ItemTexts() As IEnumerable
            Return Properties.Items.Select(Function(i) i.Description)
        End Function
        Protected Overrides Function ParseTextCore(text As String) As Object
            Dim it = Properties.Items.FirstOrDefault(Function(i) i.Description = text)
            Return If(it Is Nothing, EditValue, it.Value)
        End Function
        Public Shadows Property SelectedItem As ImageComboBoxItem
            Get
                Dim i = SelectedIndex
                Return If(i >= 0, Properties.Items(i), Nothing)
            End Get
            Set(value As ImageComboBoxItem)
                EditValue = If(value Is Nothing, Nothing, value.Value)
            End Set
        End Property
    End Class

    Public Class FontEdit
        Inherits ComboBoxEdit
        Public Sub New()
            For Each f In FontFamily.Families : Properties.Items.Add(f.Name) : Next
        End Sub
    End Class

    ''' <summary>Base of the lookups: EditValue is the ValueMember of a DataSource row, the text its DisplayMember.</summary>
    Public Class LookUpEditBase
        Inherits PopupBaseEdit
        Private _lastText As String
        Public Event ProcessNewValue As ProcessNewValueEventHandler
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEditBase
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return TryCast(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property
        Protected Overrides ReadOnly Property TakesTextAtOnce As Boolean
            Get
                Return False
            End Get
        End Property
        Protected Overrides Sub OnPropertiesChanged()
            If Properties IsNot Nothing Then
                RemoveHandler Properties.DataSourceChanged, AddressOf DataSourceChanged
                AddHandler Properties.DataSourceChanged, AddressOf DataSourceChanged
            End If
            MyBase.OnPropertiesChanged()
        End Sub
        Private Sub DataSourceChanged(sender As Object, e As EventArgs)
            UpdateDisplay()
        End Sub
        ''' <summary>The text the edit box shows: with no value, the null text.</summary>
        Public Overrides Property Text As String
            Get
                If MyBase.Properties IsNot Nothing AndAlso IsNullValue AndAlso Not IsEditingText Then Return If(MyBase.Properties.NullText, "")
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        ''' <summary>Typed text: the key of the row showing it; else ProcessNewValue may add it; else the value stays.</summary>
        Protected Overrides Function ParseTextCore(text As String) As Object
            If text = "" Then Return Nothing
            Dim row = Properties.GetDataSourceRowByDisplayValue(text)
            If row IsNot Nothing Then Return RepositoryItemLookUpEditBase.GetFieldValue(row, KeyField)
            Dim e As New ProcessNewValueEventArgs(text)
            RaiseEvent ProcessNewValue(Me, e)
            Properties.RaiseProcessNewValue(Me, e)
            If e.Handled Then
                row = Properties.GetDataSourceRowByDisplayValue(e.DisplayValue)
                If row IsNot Nothing Then Return RepositoryItemLookUpEditBase.GetFieldValue(row, KeyField)
                Return e.DisplayValue
            End If
            Return EditValue
        End Function
        Private ReadOnly Property KeyField As String
            Get
                Return If(String.IsNullOrEmpty(Properties.ValueMember), Properties.DisplayMember, Properties.ValueMember)
            End Get
        End Property
        ''' <summary>
        ''' Both LookUpEdit and GridLookUpEdit drop the same single-column list of the display
        ''' field, sized by PopupWidth when it is set. DevExpress LookUpEdit shows the columns from
        ''' Properties.Columns, and GridLookUpEdit shows a full grid view.
        ''' </summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim rows = Properties.GetRows()
            Dim member = If(String.IsNullOrEmpty(Properties.DisplayMember), Properties.ValueMember, Properties.DisplayMember)
            Dim texts = rows.Cast(Of Object).Select(Function(r) Convert.ToString(RepositoryItemLookUpEditBase.GetFieldValue(r, member))).ToList()
            Dim lb = CreateListPopup(texts, Properties.GetIndexByKeyValue(EditValue), Sub(i) AcceptPopupValue(RepositoryItemLookUpEditBase.GetFieldValue(rows(i), KeyField)))
            If Properties.PopupWidth > 0 Then lb.Width = Properties.PopupWidth
            Return lb
        End Function
        ''' <summary>The data source row of the current value (a DataRowView for tables).</summary>
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetDataSourceRowByKeyValue(EditValue)
        End Function
        ''' <summary>True when the shown text is empty or the text of a data source row.</summary>
        Public ReadOnly Property IsDisplayTextValid As Boolean
            Get
                Dim t = Box.Text
                Return t = "" OrElse t = MyBase.Properties.NullText OrElse Properties.GetDataSourceRowByDisplayValue(t) IsNot Nothing
            End Get
        End Property
        Public Function GetColumnValue(fieldName As String) As Object
            Return RepositoryItemLookUpEditBase.GetFieldValue(GetSelectedDataRow(), fieldName)
        End Function
        Public Property ItemIndex As Integer
            Get
                Return Properties.GetIndexByKeyValue(EditValue)
            End Get
            Set(value As Integer)
                Dim rows = Properties.GetRows()
                EditValue = If(value >= 0 AndAlso value < rows.Count, RepositoryItemLookUpEditBase.GetFieldValue(rows(value), KeyField), Nothing)
            End Set
        End Property
    End Class

    Public Class LookUpEdit
        Inherits LookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property
    End Class

    Public Class GridLookUpEditBase
        Inherits LookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemGridLookUpEditBase
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEditBase
            Get
                Return TryCast(MyBase.Properties, RepositoryItemGridLookUpEditBase)
            End Get
        End Property
    End Class

    Public Class GridLookUpEdit
        Inherits GridLookUpEditBase
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemGridLookUpEdit)
            End Get
        End Property
    End Class

    Public Class DateEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property TakesTextAtOnce As Boolean
            Get
                Return False
            End Get
        End Property
        ''' <summary>The date shown; Date.MinValue when empty.</summary>
        Public Property DateTime As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property
        Protected Overrides Function ParseTextCore(text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            RaiseInvalidValue(New InvalidValueExceptionEventArgs("Invalid date", text))
            Return EditValue
        End Function
        ''' <summary>
        ''' The calendar here is a plain MonthCalendar. Typed text is read by Date.TryParse with the
        ''' current culture rather than by the editor's mask. DevExpress DateEdit parses through its
        ''' edit mask and drops its own calendar.
        ''' </summary>
        Protected Overrides Function CreatePopupControl() As Control
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
            If TypeOf EditValue Is Date Then cal.SetDate(CDate(EditValue))
            AddHandler cal.DateSelected, Sub(s, e) AcceptPopupValue(e.Start.Date + If(TypeOf EditValue Is Date, CDate(EditValue).TimeOfDay, TimeSpan.Zero))
            AddHandler cal.KeyDown, Sub(s, e)
                                        If e.KeyCode = Keys.Enter Then AcceptPopupValue(cal.SelectionStart.Date)
                                        If e.KeyCode = Keys.Escape Then ClosePopup()
                                    End Sub
            cal.Size = cal.PreferredSize
            Return cal
        End Function
    End Class

    ''' <summary>
    ''' The buttons of this TimeEdit do nothing to the time, and Up and Down keys don't change it.
    ''' Any text Date.TryParse accepts, including a full date, is taken. DevExpress TimeEdit spins
    ''' the part of the time under the caret with its spin buttons and keys.
    ''' </summary>
    Public Class TimeEdit
        Inherits ButtonEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTimeEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemTimeEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property TakesTextAtOnce As Boolean
            Get
                Return False
            End Get
        End Property
        Public Property Time As Date
            Get
                Return If(TypeOf EditValue Is Date, CDate(EditValue), Date.MinValue)
            End Get
            Set(value As Date)
                EditValue = value
            End Set
        End Property
        Protected Overrides Function ParseTextCore(text As String) As Object
            If text.Trim() = "" Then Return Nothing
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            Return EditValue
        End Function
    End Class

    ''' <summary>A number editor: Value is a Decimal; the buttons and Up/Down keys step it.</summary>
    Public Class SpinEdit
        Inherits ButtonEdit
        Public Event ValueChanged As EventHandler
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub
        Public Sub New()
            MyBase.EditValue = 0D
            AddHandler Box.KeyDown, Sub(s, e)
                                        If MyBase.Properties.ReadOnly Then Return
                                        If e.KeyCode = Keys.Up Then Spin(1) : e.Handled = True
                                        If e.KeyCode = Keys.Down Then Spin(-1) : e.Handled = True
                                    End Sub
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemSpinEdit
        End Function
        ''' <summary>The first button is the spin pair (up and down), whatever its kind.</summary>
        Protected Overrides Sub AddButtonControls(eb As EditorButton, fill As Boolean)
            If Properties.Buttons.IndexOf(eb) <> 0 Then MyBase.AddButtonControls(eb, fill) : Return
            AddButtonControl(eb, "-", False, Sub() SpinByUser(eb, -1))
            AddButtonControl(eb, "+", False, Sub() SpinByUser(eb, 1))
        End Sub
        Private Sub SpinByUser(eb As EditorButton, direction As Integer)
            If Not eb.Enabled OrElse MyBase.Properties.ReadOnly Then Return
            Spin(direction)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property
        Public Property Value As Decimal
            Get
                Dim v = EditValue
                If v Is Nothing OrElse v Is DBNull.Value Then Return 0D
                Try
                    Return Convert.ToDecimal(v)
                Catch ex As Exception
                    Return 0D
                End Try
            End Get
            Set(value As Decimal)
                EditValue = Properties.CheckValue(value)
            End Set
        End Property
        Protected Overrides Function ParseTextCore(text As String) As Object
            Dim d As Decimal
            If Decimal.TryParse(text, Globalization.NumberStyles.Any, Nothing, d) Then Return Properties.CheckValue(d)
            Return If(text.Trim() = "", Nothing, EditValue)
        End Function
        Private Sub Spin(direction As Integer)
            SetEditValue(Properties.CheckValue(Value + direction * Properties.Increment), True, True)
        End Sub
    End Class

    ''' <summary>
    ''' No calculator drops down in this stub. CalcEdit is simply a SpinEdit with the minus and plus
    ''' buttons and Up/Down stepping. DevExpress CalcEdit opens a calculator popup.
    ''' </summary>
    Public Class CalcEdit
        Inherits SpinEdit
    End Class

    ''' <summary>A check box; EditValue is ValueChecked/ValueUnchecked, the caption is the text.</summary>
    Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly _box As New CheckBox With {.Dock = DockStyle.Fill, .AutoCheck = False}
        Public Event CheckedChanged As EventHandler
        Public Event CheckStateChanged As EventHandler
        Public Sub New()
            Controls.Add(_box)
            Forward(_box)
            AddHandler _box.Click, Sub() Toggle()
            MyBase.EditValue = False
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function
        ''' <summary>What a click does: the next check state (grayed only when allowed).</summary>
        Public Sub Toggle()
            If MyBase.Properties.ReadOnly OrElse Not Enabled Then Return
            Dim p = Properties
            Dim st = CheckState
            Dim nxt = If(st = CheckState.Checked, If(p.AllowGrayed, CheckState.Indeterminate, CheckState.Unchecked), If(st = CheckState.Indeterminate, CheckState.Unchecked, CheckState.Checked))
            SetEditValue(p.ValueOf(nxt), True, True)
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property
        Protected Overrides Function InnerControl() As Control
            Return _box
        End Function
        Public Property Checked As Boolean
            Get
                Return CheckState = CheckState.Checked
            End Get
            Set(value As Boolean)
                EditValue = Properties.ValueOf(If(value, CheckState.Checked, CheckState.Unchecked))
            End Set
        End Property
        Public Property CheckState As CheckState
            Get
                Return Properties.CheckStateOf(EditValue)
            End Get
            Set(value As CheckState)
                EditValue = Properties.ValueOf(value)
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return If(Properties Is Nothing, "", Properties.Caption)
            End Get
            Set(value As String)
                If Properties Is Nothing Then Return
                Properties.Caption = value
                OnPropertiesChanged()
            End Set
        End Property
        Public Overrides Function GetDisplayText() As String
            Return Text
        End Function
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            RaiseEvent CheckStateChanged(Me, EventArgs.Empty)
            Properties.RaiseCheckedChanged(Me)
        End Sub
        Protected Overrides Sub UpdateDisplay()
            If _box Is Nothing OrElse Properties Is Nothing Then Return
            _box.CheckState = CheckState
            _box.Text = Properties.Caption
        End Sub
        Protected Overrides Sub OnPropertiesChanged()
            If _box Is Nothing Then Return
            _box.ThreeState = Properties.AllowGrayed
            _box.Enabled = Properties.Enabled
            Dim a = Properties.Appearance
            If a.Options.UseFont AndAlso a.FontSet Then _box.Font = a.Font
            If a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty Then _box.ForeColor = a.ForeColor
            MyBase.OnPropertiesChanged()
        End Sub
    End Class

    ''' <summary>Radio buttons for Properties.Items; EditValue is the chosen item's Value.</summary>
    Public Class RadioGroup
        Inherits BaseEdit
        Private ReadOnly _table As New TableLayoutPanel With {.Dock = DockStyle.Fill}
        Private _itemsOf As RadioGroupItemCollection
        Private _lastIndex As Integer = -1
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            Controls.Add(_table)
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return TryCast(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property
        Protected Overrides Function InnerControl() As Control
            Dim i = Math.Max(SelectedIndex, 0)
            Return If(_table IsNot Nothing AndAlso i < _table.Controls.Count, _table.Controls(i), Nothing)
        End Function
        Public Property SelectedIndex As Integer
            Get
                Return If(Properties Is Nothing, -1, Properties.Items.GetItemIndexByValue(EditValue))
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property
        Protected Overrides Sub OnPropertiesChanged()
            If _table Is Nothing Then Return
            If _itemsOf IsNot Properties.Items Then
                If _itemsOf IsNot Nothing Then RemoveHandler _itemsOf.CollectionChanged, AddressOf ItemsChanged
                _itemsOf = Properties.Items
                AddHandler _itemsOf.CollectionChanged, AddressOf ItemsChanged
            End If
            BuildButtons()
            MyBase.OnPropertiesChanged()
        End Sub
        Private Sub ItemsChanged(sender As Object, e As CollectionChangeEventArgs)
            BuildButtons()
        End Sub
        Private Sub BuildButtons()
            _table.SuspendLayout()
            _table.Controls.Clear()
            _table.ColumnStyles.Clear()
            _table.RowStyles.Clear()
            Dim n = Properties.Items.Count
            Dim cols = If(Properties.Columns > 0, Properties.Columns, Math.Max(n, 1))
            Dim rows = Math.Max(CInt(Math.Ceiling(n / cols)), 1)
            _table.ColumnCount = cols : _table.RowCount = rows
            For c = 1 To cols : _table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / cols)) : Next
            For r = 1 To rows : _table.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F / rows)) : Next
            For i = 0 To n - 1
                Dim index = i
                Dim item = Properties.Items(i)
                Dim rb As New RadioButton With {.Text = item.Description, .Enabled = item.Enabled, .AutoCheck = False, .Dock = DockStyle.Fill, .TabStop = True}
                AddHandler rb.Click, Sub()
                                         If Not MyBase.Properties.ReadOnly Then SetEditValue(Properties.Items(index).Value, True, True)
                                     End Sub
                Forward(rb)
                _table.Controls.Add(rb, i Mod cols, i \ cols)
            Next
            _table.ResumeLayout()
            UpdateDisplay()
        End Sub
        Protected Overrides Sub UpdateDisplay()
            If _table Is Nothing OrElse Properties Is Nothing Then Return
            Dim sel = SelectedIndex
            For i = 0 To _table.Controls.Count - 1
                DirectCast(_table.Controls(i), RadioButton).Checked = (i = sel)
            Next
        End Sub
        Protected Overrides Sub OnEditValueChanged()
            MyBase.OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> _lastIndex Then
                _lastIndex = i
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                Properties.RaiseSelectedIndexChanged(Me)
            End If
        End Sub
    End Class

    ''' <summary>Shows an Image (or the picture in a byte array) held as EditValue.</summary>
    Public Class PictureEdit
        Inherits BaseEdit
        Private ReadOnly _pic As New PictureBox With {.Dock = DockStyle.Fill}
        Public Sub New()
            Controls.Add(_pic)
            Forward(_pic)
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property
        Public Property Image As Image
            Get
                Return _pic.Image
            End Get
            Set(value As Image)
                If Properties IsNot Nothing AndAlso Properties.PictureStoreMode = PictureStoreMode.ByteArray AndAlso value IsNot Nothing Then
                    Using ms As New IO.MemoryStream
                        value.Save(ms, Imaging.ImageFormat.Png)
                        EditValue = ms.ToArray()
                    End Using
                Else
                    EditValue = value
                End If
            End Set
        End Property
        Protected Overrides Sub UpdateDisplay()
            If _pic Is Nothing Then Return
            Dim v = EditValue
            If TypeOf v Is Image Then
                _pic.Image = DirectCast(v, Image)
            ElseIf TypeOf v Is Byte() AndAlso DirectCast(v, Byte()).Length > 0 Then
                Try
                    _pic.Image = Image.FromStream(New IO.MemoryStream(DirectCast(v, Byte())))
                Catch ex As ArgumentException
                    _pic.Image = Nothing
                End Try
            Else
                _pic.Image = Nothing
            End If
        End Sub
        Protected Overrides Sub OnPropertiesChanged()
            If _pic Is Nothing Then Return
            ' Squeeze maps to Zoom, which also enlarges small pictures, and StretchHorizontal and
            ' StretchVertical stretch both ways. Any PictureAlignment other than MiddleCenter puts
            ' the picture at the top left. DevExpress Squeeze shrinks only pictures too large to
            ' fit, the one-axis modes stretch one axis, and every alignment is honoured.
            Select Case Properties.SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : _pic.SizeMode = PictureBoxSizeMode.StretchImage
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : _pic.SizeMode = PictureBoxSizeMode.Zoom
                Case Else : _pic.SizeMode = If(Properties.PictureAlignment = ContentAlignment.MiddleCenter, PictureBoxSizeMode.CenterImage, PictureBoxSizeMode.Normal)
            End Select
            MyBase.OnPropertiesChanged()
        End Sub
        Public Sub LoadImage()
            Using d As New OpenFileDialog With {.Filter = "Images|*.bmp;*.jpg;*.jpeg;*.png;*.gif|All files|*.*"}
                If d.ShowDialog() = DialogResult.OK Then Image = Image.FromFile(d.FileName)
            End Using
        End Sub
    End Class

    ''' <summary>A text editor shown as a link; a click (or Ctrl+click) raises OpenLink and, unless handled, opens it.</summary>
    Public Class HyperLinkEdit
        Inherits ButtonEdit
        Public Event OpenLink As OpenLinkEventHandler
        Public Sub New()
            Box.ForeColor = Color.Blue
            Box.Font = New Font(Box.Font, FontStyle.Underline)
            Box.Cursor = Cursors.Hand
            AddHandler Box.Click, Sub()
                                      If Properties.SingleClick OrElse ModifierKeys = Keys.Control Then ShowBrowser()
                                  End Sub
            AddHandler Box.DoubleClick, Sub()
                                            If Not Properties.SingleClick Then ShowBrowser()
                                        End Sub
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemHyperLinkEdit)
            End Get
        End Property
        Public Sub ShowBrowser()
            Dim e As New OpenLinkEventArgs(EditValue)
            RaiseEvent OpenLink(Me, e)
            Properties.RaiseOpenLink(Me, e)
            If e.Handled OrElse e.EditValue Is Nothing Then Return
            Try
                Process.Start(Convert.ToString(e.EditValue))
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Public Class ColorEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemColorEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemColorEdit
            Get
                Return TryCast(MyBase.Properties, RepositoryItemColorEdit)
            End Get
        End Property
        Public Property Color As Color
            Get
                If TypeOf EditValue Is Color Then Return DirectCast(EditValue, Color)
                If TypeOf EditValue Is Integer Then Return Color.FromArgb(CInt(EditValue))
                Return Color.Empty
            End Get
            Set(value As Color)
                EditValue = If(Properties.StoreColorAsInteger, CObj(value.ToArgb()), value)
            End Set
        End Property
        ''' <summary>
        ''' A modal ColorDialog opens instead of a drop-down palette. There is no ReadOnly or
        ''' Enabled check, and none of the QueryPopUp, Popup, CloseUp or Closed events are raised.
        ''' DevExpress ColorEdit drops a colour palette and raises the popup events.
        ''' </summary>
        Public Overrides Sub ShowPopup()
            Using d As New ColorDialog With {.Color = Color}
                If d.ShowDialog() = DialogResult.OK Then SetEditValue(If(Properties.StoreColorAsInteger, CObj(d.Color.ToArgb()), d.Color), True, True)
            End Using
        End Sub
    End Class

    Public Class ProgressBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As New ProgressBar With {.Dock = DockStyle.Fill}
        Public Sub New()
            Controls.Add(_bar)
            MyBase.EditValue = 0
            OnPropertiesChanged()
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemProgressBar
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return TryCast(MyBase.Properties, RepositoryItemProgressBar)
            End Get
        End Property
        Public Property Position As Integer
            Get
                Return If(EditValue Is Nothing OrElse EditValue Is DBNull.Value, 0, Convert.ToInt32(EditValue))
            End Get
            Set(value As Integer)
                EditValue = Math.Max(Properties.Minimum, Math.Min(Properties.Maximum, value))
            End Set
        End Property
        Public Sub PerformStep()
            Position += Properties.Step
        End Sub
        Public Sub Increment(value As Integer)
            Position += value
        End Sub
        Protected Overrides Sub UpdateDisplay()
            If _bar Is Nothing Then Return
            _bar.Minimum = Properties.Minimum : _bar.Maximum = Math.Max(Properties.Maximum, Properties.Minimum)
            _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, Position))
            _bar.Refresh()
        End Sub
    End Class

    Public Class MarqueeProgressBarControl
        Inherits BaseEdit
        Private ReadOnly _bar As New ProgressBar With {.Dock = DockStyle.Fill, .Style = ProgressBarStyle.Marquee}
        Public Sub New()
            Controls.Add(_bar)
        End Sub
        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemMarqueeProgressBar
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return TryCast(MyBase.Properties, RepositoryItemMarqueeProgressBar)
            End Get
        End Property
        Public Overrides Property Text As String
            Get
                Return Convert.ToString(EditValue)
            End Get
            Set(value As String)
                EditValue = value
            End Set
        End Property
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Sub New()
            IntegralHeight = False
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As IStyleController
        ''' <summary>
        ''' HotTrackItems, HighlightedItemStyle, SortOrder, ToolTip and ItemAutoHeight are stored
        ''' without effect. Items stay in insertion order, and no tooltip is shown. DevExpress sorts
        ''' the items by SortOrder and shows ToolTip on hover.
        ''' </summary>
        Public Property HotTrackItems As Boolean
        Public Property HighlightedItemStyle As HighlightStyle
        Public Property SortOrder As SortOrder
        Public Property ToolTip As String
        Public Property ItemAutoHeight As Boolean
        ''' <summary>In single selection the focused item is the selected one: shown with items and none picked, the first is.</summary>
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible AndAlso SelectionMode = SelectionMode.One AndAlso SelectedIndex < 0 AndAlso Items.Count > 0 Then SelectedIndex = 0
        End Sub
    End Class

    Public Class ImageListBoxControl
        Inherits ListBoxControl
        Public Sub New()
            Items = New ImageListBoxItemCollection(MyBase.Items)
        End Sub
        ''' <summary>
        ''' ImageList is never read and no item images are drawn. DevExpress draws each item's image
        ''' from the list.
        ''' </summary>
        Public Property ImageList As Object
        Public Shadows ReadOnly Property Items As ImageListBoxItemCollection
    End Class

    ''' <summary>The items of an ImageListBoxControl, typed, over the list box's own item list.</summary>
    Public Class ImageListBoxItemCollection
        Implements IEnumerable
        Private ReadOnly _items As ListBox.ObjectCollection
        Public Sub New(items As ListBox.ObjectCollection)
            _items = items
        End Sub
        Default Public Property Item(index As Integer) As ImageListBoxItem
            Get
                Return TryCast(_items(index), ImageListBoxItem)
            End Get
            Set(value As ImageListBoxItem)
                _items(index) = value
            End Set
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Public Function Add(item As ImageListBoxItem) As Integer
            Return _items.Add(item)
        End Function
        Public Function Add(value As Object, imageIndex As Integer) As Integer
            Return _items.Add(New ImageListBoxItem(value, imageIndex))
        End Function
        Public Sub AddRange(items As ImageListBoxItem())
            _items.AddRange(items)
        End Sub
        Public Sub Insert(index As Integer, item As ImageListBoxItem)
            _items.Insert(index, item)
        End Sub
        Public Sub Remove(item As ImageListBoxItem)
            _items.Remove(item)
        End Sub
        Public Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub
        Public Sub Clear()
            _items.Clear()
        End Sub
        Public Function IndexOf(item As ImageListBoxItem) As Integer
            Return _items.IndexOf(item)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class BaseCheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize
        Public Sub New()
            IntegralHeight = False
            CheckOnClick = True
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As IStyleController
        Public Property HotTrackItems As Boolean
        Public Property CheckStyle As CheckStyles
        Public Property SortOrder As SortOrder
        Public Property ToolTip As String
        Public Event ItemChecking As ItemCheckingEventHandler
        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            Dim e As New ItemCheckingEventArgs(ice.Index, ice.NewValue, ice.CurrentValue)
            RaiseEvent ItemChecking(Me, e)
            ice.NewValue = If(e.Cancel, ice.CurrentValue, e.NewValue)
            MyBase.OnItemCheck(ice)
        End Sub
        Public Sub CheckAll()
            For i = 0 To Items.Count - 1 : SetItemChecked(i, True) : Next
        End Sub
        Public Sub UnCheckAll()
            For i = 0 To Items.Count - 1 : SetItemChecked(i, False) : Next
        End Sub
    End Class

    Public Class CheckedListBoxControl
        Inherits BaseCheckedListBoxControl
    End Class

    ''' <summary>A panel with a caption (GroupBox).</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        ''' <summary>
        ''' These caption and border settings are stored but never applied. The GroupBox always
        ''' draws Text as a caption at the top. DevExpress hides the caption when ShowCaption is
        ''' False and places it by CaptionLocation.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property CaptionLocation As Locations
        Public Property CaptionImage As Image
        Public Property BorderStyle As BorderStyles
        Public Property ContentImage As Image
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ContentImage As Image
        Public Property ContentImageAlignment As ContentAlignment
        Public Property AllowTouchScroll As Boolean
        Private _border As BorderStyles
        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return _border
            End Get
            Set(value As BorderStyles)
                _border = value
                MyBase.BorderStyle = If(value = BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, If(value = BorderStyles.Style3D, System.Windows.Forms.BorderStyle.Fixed3D, System.Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property
        Public Sub New()
            BorderStyle = BorderStyles.Default
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits PanelControl
        Public Property OwnerEdit As PopupBaseEdit
    End Class

    Public Class SplitGroupPanel
        Inherits Panel
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ShowCaption As Boolean
    End Class

    ''' <summary>Two panels with a splitter between them (side by side, or one above the other when not Horizontal).</summary>
    Public Class SplitContainerControl
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly _splitter As New Splitter
        Private _horizontal As Boolean = True
        Private _position As Integer = 100
        Private _visibility As SplitPanelVisibility
        Private _fixed As SplitFixedPanel = SplitFixedPanel.Panel1
        Public Event SplitterPositionChanged As EventHandler
        Public Sub New()
            Panel1 = New SplitGroupPanel With {.Name = "Panel1"}
            Panel2 = New SplitGroupPanel With {.Name = "Panel2", .Dock = DockStyle.Fill}
            Controls.Add(Panel2)
            Controls.Add(_splitter)
            Controls.Add(Panel1)
            AddHandler _splitter.SplitterMoved, Sub()
                                                    _position = If(_horizontal, Panel1.Width, Panel1.Height)
                                                    RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
                                                End Sub
            Arrange()
        End Sub
        Public ReadOnly Property Panel1 As SplitGroupPanel
        Public ReadOnly Property Panel2 As SplitGroupPanel
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                _horizontal = value : Arrange()
            End Set
        End Property
        Public Property SplitterPosition As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                _position = value : Arrange()
            End Set
        End Property
        Public Property FixedPanel As SplitFixedPanel
            Get
                Return _fixed
            End Get
            Set(value As SplitFixedPanel)
                _fixed = value : Arrange()
            End Set
        End Property
        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value : Arrange()
            End Set
        End Property
        Public Property CollapsePanel As SplitFixedPanel
        ''' <summary>
        ''' IsSplitterFixed is read only inside Arrange, so a change to it takes effect at the next
        ''' EndInit or the next set of Horizontal, SplitterPosition, FixedPanel or PanelVisibility.
        ''' DevExpress applies it at once.
        ''' </summary>
        Public Property IsSplitterFixed As Boolean
        Public Property ShowCaption As Boolean
        ''' <summary>
        ''' Collapsed is always False and CollapsePanel is stored without effect, so no panel can be
        ''' collapsed in this stub. DevExpress collapses the panel named by CollapsePanel.
        ''' </summary>
        Public ReadOnly Property Collapsed As Boolean
            Get
                Return False
            End Get
        End Property
        Private Sub Arrange()
            If Panel1 Is Nothing Then Return
            SuspendLayout()
            Dim second = _fixed = SplitFixedPanel.Panel2
            Panel1.Dock = If(second, DockStyle.Fill, If(_horizontal, DockStyle.Left, DockStyle.Top))
            Panel2.Dock = If(second, If(_horizontal, DockStyle.Right, DockStyle.Bottom), DockStyle.Fill)
            Dim fixedPanel = If(second, Panel2, Panel1)
            If _horizontal Then fixedPanel.Width = _position Else fixedPanel.Height = _position
            _splitter.Dock = If(second, If(_horizontal, DockStyle.Right, DockStyle.Bottom), If(_horizontal, DockStyle.Left, DockStyle.Top))
            _splitter.Enabled = Not IsSplitterFixed
            Controls.SetChildIndex(If(second, Panel1, Panel2), 0)
            Controls.SetChildIndex(_splitter, 1)
            Controls.SetChildIndex(fixedPanel, 2)
            Panel1.Visible = _visibility <> SplitPanelVisibility.Panel2
            Panel2.Visible = _visibility <> SplitPanelVisibility.Panel1
            _splitter.Visible = _visibility = SplitPanelVisibility.Both
            If _visibility = SplitPanelVisibility.Panel1 Then Panel1.Dock = DockStyle.Fill
            If _visibility = SplitPanelVisibility.Panel2 Then Panel2.Dock = DockStyle.Fill
            ResumeLayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Arrange()
        End Sub
    End Class

    Public Class SplitterControl
        Inherits Splitter
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    ''' <summary>The record navigator of a grid: a plain panel (navigation buttons are not shown).</summary>
    Public Class ControlNavigator
        Inherits Panel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
    End Class

    Public Class XtraScrollableControl
        Inherits ScrollableControl
        Public Sub New()
            AutoScroll = True
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class
End Namespace
