' Plain stand-in for the DevExpress.Utils namespace of the DevExpress WinForms suite: appearance holders,
' alignment/format enums, FormatInfo, tooltips and image collections over System.Windows.Forms.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum
    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum
    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum
    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum
    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum
    Public Enum HKeyPrefix
        [Default] = 0
        None = 1
        Show = 2
        Hide = 3
    End Enum
    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum
    Public Enum Locations
        [Default] = 0
        Top = 1
        Left = 2
        Right = 3
        Bottom = 4
    End Enum
    Public Enum ToolTipLocation
        [Default] = 0
        BottomLeft
        BottomCenter
        BottomRight
        TopLeft
        TopCenter
        TopRight
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
    End Enum
    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
        WindLogo
    End Enum
    Public Enum ToolTipIconSize
        Large
        Small
    End Enum
    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
        Public Property VAlignment As VertAlignment = VertAlignment.Default
        Public Property WordWrap As WordWrap = WordWrap.Default
        Public Property Trimming As Trimming = Trimming.Default
        Public Property HotkeyPrefix As HKeyPrefix = HKeyPrefix.Default
        Public Sub Assign(o As TextOptions)
            HAlignment = o.HAlignment : VAlignment = o.VAlignment : WordWrap = o.WordWrap : Trimming = o.Trimming : HotkeyPrefix = o.HotkeyPrefix
        End Sub
        Public Function ContentAlignment() As ContentAlignment
            Dim row As Integer = If(VAlignment = VertAlignment.Top, 0, If(VAlignment = VertAlignment.Bottom, 2, 1))
            Dim col As Integer = If(HAlignment = HorzAlignment.Center, 1, If(HAlignment = HorzAlignment.Far, 2, 0))
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
        Public Sub Assign(o As AppearanceOptions)
            UseBackColor = o.UseBackColor : UseForeColor = o.UseForeColor : UseFont = o.UseFont
            UseBorderColor = o.UseBorderColor : UseTextOptions = o.UseTextOptions : UseImage = o.UseImage
        End Sub
    End Class

    ''' <summary>Holds the colours, font and text options of one element; the owner applies them where it can.</summary>
    Public Class AppearanceObject
        Implements ICloneable
        Private _back, _fore, _border, _back2 As Color
        Private _font As Font
        Private _image As Image
        Public Event Changed As EventHandler
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Name As String
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor As Color
            Get
                Return _back
            End Get
            Set(value As Color)
                _back = value : Options.UseBackColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property BackColor2 As Color
            Get
                Return _back2
            End Get
            Set(value As Color)
                _back2 = value : OnChanged()
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                Return _fore
            End Get
            Set(value As Color)
                _fore = value : Options.UseForeColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property BorderColor As Color
            Get
                Return _border
            End Get
            Set(value As Color)
                _border = value : Options.UseBorderColor = Not value.IsEmpty : OnChanged()
            End Set
        End Property
        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing : OnChanged()
            End Set
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Options.UseImage = value IsNot Nothing : OnChanged()
            End Set
        End Property
        Public Property GradientMode As LinearGradientMode = LinearGradientMode.Horizontal
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public ReadOnly Property FontSet As Boolean
            Get
                Return _font IsNot Nothing
            End Get
        End Property
        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Public Overridable Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            _back = source._back : _back2 = source._back2 : _fore = source._fore : _border = source._border
            _font = source._font : _image = source._image : GradientMode = source.GradientMode
            Options.Assign(source.Options) : TextOptions.Assign(source.TextOptions) : OnChanged()
        End Sub
        Public Sub Reset()
            _back = Color.Empty : _back2 = Color.Empty : _fore = Color.Empty : _border = Color.Empty : _font = Nothing : _image = Nothing
            Options.Assign(New AppearanceOptions) : TextOptions.Assign(New TextOptions) : OnChanged()
        End Sub
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim a As New AppearanceObject(Name)
            a.Assign(Me)
            Return a
        End Function
        ''' <summary>Applies the set colours and font to a WinForms control.</summary>
        Public Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If Options.UseBackColor AndAlso Not _back.IsEmpty Then
                ' A WinForms control that can't show a transparent back colour keeps its own.
                Try
                    c.BackColor = _back
                Catch ex As ArgumentException
                End Try
            End If
            If Options.UseForeColor AndAlso Not _fore.IsEmpty Then c.ForeColor = _fore
            If Options.UseFont AndAlso _font IsNot Nothing Then c.Font = _font
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            MyBase.New(name)
        End Sub
    End Class

    ''' <summary>How a value is turned into text: numeric/date format strings or a custom formatter.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType = FormatType.None
        Public Property FormatString As String = ""
        Public Property Format As IFormatProvider
        Public Sub New()
        End Sub
        Public Overridable Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If FormatType = FormatType.None OrElse String.IsNullOrEmpty(FormatString) Then
                If Format IsNot Nothing AndAlso TypeOf Format Is ICustomFormatter Then Return DirectCast(Format, ICustomFormatter).Format(FormatString, value, Format)
                Return Convert.ToString(value)
            End If
            Try
                If Format IsNot Nothing AndAlso TypeOf Format Is ICustomFormatter Then Return DirectCast(Format, ICustomFormatter).Format(FormatString, value, Format)
                If FormatString.Contains("{") Then Return String.Format(FormatString, value)
                If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(value)
        End Function
        Public Sub Assign(info As FormatInfo)
            FormatType = info.FormatType : FormatString = info.FormatString : Format = info.Format
        End Sub
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class
    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property LeftIndent As Integer
        Public Property Appearance As New AppearanceObject
    End Class
    Public Class ToolTipSeparatorItem
        Inherits ToolTipItem
    End Class
    Public Class SuperToolTipSetupArgs
        Public Property Title As New ToolTipTitleItem
        Public Property Contents As New ToolTipItem
        Public Property Footer As New ToolTipTitleItem
        Public Property ShowFooterSeparator As Boolean
    End Class
    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public Property FixedTooltipWidth As Boolean
        Public Property MaxWidth As Integer
        Public Sub Setup(args As SuperToolTipSetupArgs)
            Items.Clear()
            ' The footer follows the contents directly because this stub ignores
            ' ShowFooterSeparator, while the library's SuperToolTip.Setup puts a separator item
            ' before the footer when that flag is set.
            If args.Title IsNot Nothing AndAlso args.Title.Text <> "" Then Items.Add(args.Title)
            If args.Contents IsNot Nothing AndAlso args.Contents.Text <> "" Then Items.Add(args.Contents)
            If args.Footer IsNot Nothing AndAlso args.Footer.Text <> "" Then Items.Add(args.Footer)
        End Sub
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text))
        End Function
    End Class

    ''' <summary>Shows plain tooltips for the controls that name it (over System.Windows.Forms.ToolTip).</summary>
    Public Class ToolTipController
        Inherits Component
        Private ReadOnly _tip As New ToolTip
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Shared ReadOnly Property DefaultController As New ToolTipController
        Public Property Appearance As New AppearanceObject
        Public Property AppearanceTitle As New AppearanceObject
        Public Property Rounded As Boolean
        Public Property ShowBeak As Boolean
        Public Property ToolTipLocation As ToolTipLocation
        Public Property ToolTipType As ToolTipType
        Public Property IconType As ToolTipIconType
        Public Property IconSize As ToolTipIconSize
        Public Property AllowHtmlText As Boolean
        Public Property Active As Boolean
            Get
                Return _tip.Active
            End Get
            Set(value As Boolean)
                _tip.Active = value
            End Set
        End Property
        Public Property InitialDelay As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property
        Public Property AutoPopDelay As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property
        Public Property ReshowDelay As Integer
            Get
                Return _tip.ReshowDelay
            End Get
            Set(value As Integer)
                _tip.ReshowDelay = value
            End Set
        End Property
        ''' <summary>
        ''' Nothing in this stub raises GetActiveObjectInfo, so its handlers never run, whereas the
        ''' library's controller raises it as the mouse moves over a control to ask which tooltip to
        ''' show.
        ''' </summary>
        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler
        Public Sub SetToolTip(c As Control, text As String)
            _tip.SetToolTip(c, text)
        End Sub
        Public Function GetToolTip(c As Control) As String
            Return _tip.GetToolTip(c)
        End Function
        ''' <summary>
        ''' The title is dropped in this stub, while the library's controller shows it above the
        ''' control's tooltip text.
        ''' </summary>
        Public Sub SetTitle(c As Control, title As String)
        End Sub
        Public Sub SetSuperTip(c As Control, tip As SuperToolTip)
            ' The super tip becomes a plain WinForms tooltip made of its items' texts, one per
            ' line, so its images and appearances are not shown as the library would show them.
            If tip IsNot Nothing Then _tip.SetToolTip(c, tip.ToString())
        End Sub
        Public Sub ShowHint(text As String)
            ShowHint(text, Cursor.Position)
        End Sub
        Public Sub ShowHint(text As String, location As Point)
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Show(text, f, f.PointToClient(location), 3000)
        End Sub
        Public Sub ShowHint(text As String, title As String)
            ShowHint(If(String.IsNullOrEmpty(title), text, title & Environment.NewLine & text))
        End Sub
        ''' <summary>
        ''' The location argument is ignored here: the hint always appears under the control's left
        ''' edge for three seconds, whereas the library places it by the given ToolTipLocation.
        ''' </summary>
        Public Sub ShowHint(text As String, title As String, c As Control, location As ToolTipLocation)
            If c IsNot Nothing Then _tip.Show(If(String.IsNullOrEmpty(title), text, title & Environment.NewLine & text), c, 0, c.Height, 3000) Else ShowHint(text, title)
        End Sub
        Public Sub HideHint()
            Dim f = Form.ActiveForm
            If f IsNot Nothing Then _tip.Hide(f)
        End Sub
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class ToolTipControlInfo
        Public Sub New()
        End Sub
        Public Sub New([object] As Object, text As String)
            Me.Object = [object] : Me.Text = text
        End Sub
        Public Sub New([object] As Object, text As String, title As String)
            Me.New([object], text) : Me.Title = title
        End Sub
        Public Sub New([object] As Object, text As String, iconType As ToolTipIconType)
            Me.New([object], text) : Me.IconType = iconType
        End Sub
        Public Property IconType As ToolTipIconType
        Public Property [Object] As Object
        Public Property Text As String
        Public Property Title As String
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipLocation As ToolTipLocation
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public Sub New(c As Control, selectedObject As Object, info As ToolTipControlInfo, point As Point)
            SelectedControl = c : Me.SelectedObject = selectedObject : Me.Info = info : ControlMousePosition = point
        End Sub
        Public ReadOnly Property SelectedControl As Control
        Public Property SelectedObject As Object
        Public Property Info As ToolTipControlInfo
        Public ReadOnly Property ControlMousePosition As Point
    End Class
    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs)

    Public Class ImageCollectionStreamer
    End Class

    Public Class KeyShortcut
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Shared ReadOnly Property Empty As New KeyShortcut
        Public ReadOnly Property Key As Keys
        Public ReadOnly Property IsExist As Boolean
            Get
                Return Key <> Keys.None
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return If(IsExist, Key.ToString(), "")
        End Function
    End Class

    Public Class LayoutUpgadeEventArgs
        Inherits EventArgs
        Public Sub New(previousVersion As String)
            Me.PreviousVersion = previousVersion
        End Sub
        Public ReadOnly Property PreviousVersion As String
    End Class
    Public Delegate Sub LayoutUpgadeEventHandler(sender As Object, e As LayoutUpgadeEventArgs)

    ''' <summary>A list of images under keys/indexes, like an ImageList without size limits.</summary>
    Public Class ImageCollection
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Images As New ImageCollectionImages
        Public Property ImageSize As New Size(16, 16)
        Public Property ImageStream As ImageCollectionStreamer
        Public Property TransparentColor As Color
        Public Sub AddImage(img As Image)
            Images.Add(img)
        End Sub
        Public Sub AddImage(img As Image, key As String)
            Images.Add(img, key)
        End Sub
    End Class
    Public Class ImageCollectionImages
        Inherits System.Collections.ObjectModel.Collection(Of Image)
        Private ReadOnly _keys As New List(Of String)
        Public Overloads Sub Add(img As Image, key As String)
            Add(img) : _keys(Count - 1) = key
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Image)
            MyBase.InsertItem(index, item) : _keys.Insert(index, Nothing)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : _keys.RemoveAt(index)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : _keys.Clear()
        End Sub
        Default Public Overloads ReadOnly Property Item(key As String) As Image
            Get
                Dim i = _keys.IndexOf(key)
                Return If(i < 0, Nothing, Me(i))
            End Get
        End Property
        Public Sub AddImage(img As Image)
            Add(img)
        End Sub
    End Class
End Namespace
