' Plain stand-in for the DevExpress.XtraLayout namespace of the DevExpress WinForms suite.
' A LayoutControl places each item's control (and a label with the item's text) at the position
' and size its items hold; items on the right/bottom edge stretch with the control. Tabbed groups
' show a tab strip and only the selected page's items. Layout files keep only the hidden items.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout
    Public Enum SizeConstraintsType
        [Default]
        SupportHorzAlignment
        Custom
    End Enum
    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
        CustomSize
        AutoSizeInLayoutControl
    End Enum
    Public Enum TextAlignModeGroup
        UseParentOptions
        AlignLocal
        AlignWithChildren
        AutoSize
        CustomSize
    End Enum
    Public Enum TextAlignMode
        AlignInLayoutControl
        AlignInGroups
        AlignInGroupsRecursive
        AutoSize
        CustomSize
    End Enum
    Public Enum SplitterItemResizeMode
        [Default]
        OnlyAdjacentControls
        AllSiblings
    End Enum
    Public Enum LayoutMode
        [Default]
        Regular
        Flow
        Table
    End Enum

    Public Class OptionsItemText
        Public Property TextAlignMode As TextAlignMode
        Public Property TextToControlDistance As Integer = 5
        Public Property AlignControlsWithHiddenText As Boolean
    End Class
    Public Class OptionsItemTextGroup
        Public Property TextAlignMode As TextAlignModeGroup
        Public Property TextToControlDistance As Integer = 5
    End Class
    Public Class OptionsToolTip
        Public Property ToolTip As String = ""
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public Property ImmediateToolTip As Boolean
        Public Property IconToolTip As String = ""
        Public Property IconToolTipTitle As String = ""
        Public Property IconImmediateToolTip As Boolean
        Public Property EnableIconToolTip As Boolean = True
        Public Property AllowHtmlString As DefaultBoolean
    End Class
    Public Class OptionsView
        Public Property UseSkinIndents As Boolean = True
        Public Property AllowItemSkinning As Boolean = True
        Public Property ShareLookAndFeelWithChildren As Boolean = True
        Public Property EnableIndentsInGroupsWithoutBorders As Boolean
        Public Property HighlightFocusedItem As Boolean
        Public Property DrawItemBorders As Boolean
        Public Property UseDefaultDragAndDropRendering As Boolean = True
        Public Property AutoSizeInLayoutControl As Integer
        Public Property IsReadOnly As DefaultBoolean
        Public Property AllowHotTrack As Boolean
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True
        Public Property EnableTransparentBackColor As Boolean = True
    End Class
    Public Class OptionsCustomizationForm
        Public Property ShowPropertyGrid As Boolean
        Public Property ShowLoadButton As Boolean = True
        Public Property ShowSaveButton As Boolean = True
        Public Property ShowUndoButton As Boolean = True
        Public Property ShowRedoButton As Boolean = True
        Public Property DefaultSaveDirectory As String = ""
        Public Property DefaultRestoreDirectory As String = ""
        Public Property EnableUndoManager As Boolean = True
        Public Property ShowLayoutTreeView As Boolean = True
    End Class
    Public Class OptionsFocus
        Public Property EnableAutoTabOrder As Boolean = True
        Public Property AllowFocusGroups As Boolean = True
        Public Property AllowFocusControlOnLabelClick As Boolean
        Public Property MoveFocusDirection As Integer
        Public Property MoveFocusRightToLeft As Boolean
    End Class
    Public Class OptionsSerialization
        Public Property RestoreAppearanceItemCaption As Boolean
        Public Property RestoreLayoutItemText As Boolean = True
        Public Property RestoreTextToControlDistance As Boolean
    End Class
    Public Class OptionsPrintBase
        Public Property AllowPrint As Boolean = True
    End Class

    ''' <summary>Base of everything a layout holds: position and size within its group, text, visibility.</summary>
    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private _text As String = ""
        Private _textVisible As Boolean = True
        Private _visibility As LayoutVisibility = LayoutVisibility.Always
        Private _location As Point
        Private _size As New Size(100, 24)
        Public Sub New()
            AddHandler AppearanceItemCaption.Changed, Sub() Changed()
        End Sub
        Public Property Name As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property Tag As Object
        Public Property Padding As New Padding(5)
        Public Property Spacing As New Padding(0)
        Public Property TextLocation As Locations = Locations.Default
        Public Property TextSize As Size
        Public Property TextToControlDistance As Integer = 5
        Public Property TextAlignMode As TextAlignModeItem
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property AllowHide As Boolean = True
        Public Property AllowHotTrack As Boolean
        Public Property AllowHtmlStringInCaption As Boolean
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property ImageToTextDistance As Integer
        Public Property ImageAlignment As ContentAlignment
        Public Property StartNewLine As Boolean
        Public Property Selected As Boolean
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
        Public ReadOnly Property OptionsToolTip As New OptionsToolTip
        Public ReadOnly Property OptionsPrint As New OptionsPrintBase
        Public Property Parent As LayoutControlGroup
        Public Overridable ReadOnly Property Owner As LayoutControl
            Get
                Return If(Parent Is Nothing, Nothing, Parent.Owner)
            End Get
        End Property
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "") : Changed()
            End Set
        End Property
        Public Property TextVisible As Boolean
            Get
                Return _textVisible
            End Get
            Set(value As Boolean)
                _textVisible = value : Changed()
            End Set
        End Property
        Public Property Visibility As LayoutVisibility
            Get
                Return _visibility
            End Get
            Set(value As LayoutVisibility)
                _visibility = value : Changed()
            End Set
        End Property
        Public Property Location As Point
            Get
                Return _location
            End Get
            Set(value As Point)
                _location = value : Changed()
            End Set
        End Property
        Public Property Size As Size
            Get
                Return _size
            End Get
            Set(value As Size)
                _size = value : Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return _size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, _size.Height)
            End Set
        End Property
        Public Property Height As Integer
            Get
                Return _size.Height
            End Get
            Set(value As Integer)
                Size = New Size(_size.Width, value)
            End Set
        End Property
        Public Property X As Integer
            Get
                Return _location.X
            End Get
            Set(value As Integer)
                Location = New Point(value, _location.Y)
            End Set
        End Property
        Public Property Y As Integer
            Get
                Return _location.Y
            End Get
            Set(value As Integer)
                Location = New Point(_location.X, value)
            End Set
        End Property
        Public ReadOnly Property Bounds As Rectangle
            Get
                Return New Rectangle(_location, _size)
            End Get
        End Property
        Public ReadOnly Property IsHidden As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.HiddenItems.Contains(Me)
            End Get
        End Property
        ''' <summary>Shown at run time (visibility and, for pages of a tabbed group, the selected page).</summary>
        Public Overridable ReadOnly Property ActuallyVisible As Boolean
            Get
                If _visibility = LayoutVisibility.Never OrElse _visibility = LayoutVisibility.OnlyInCustomization OrElse IsHidden Then Return False
                Return Parent Is Nothing OrElse Parent.ActuallyVisible AndAlso Parent.ShowsChild(Me)
            End Get
        End Property
        Public Property CanMove As Boolean = True
        Public Sub HideToCustomization()
            If Owner IsNot Nothing AndAlso Not Owner.HiddenItems.Contains(Me) Then Owner.HiddenItems.Add(Me)
            Changed()
        End Sub
        Public Sub RestoreFromCustomization()
            If Owner IsNot Nothing Then Owner.HiddenItems.Remove(Me)
            Changed()
        End Sub
        ''' <summary>
        ''' The base item and insert type are ignored here, so the restored item keeps its old
        ''' place. DevExpress instead puts it next to baseItem on the side that insertType names.
        ''' </summary>
        Public Sub RestoreFromCustomization(baseItem As BaseLayoutItem, insertType As InsertType)
            RestoreFromCustomization()
        End Sub
        ''' <summary>
        ''' This does nothing in this stub. In DevExpress, Move takes the item out of its place and
        ''' puts it beside baseItem on the side that insertType names.
        ''' </summary>
        Public Sub Move(baseItem As BaseLayoutItem, insertType As InsertType)
        End Sub
        ''' <summary>Asks the owning layout to place its items again.</summary>
        Protected Sub Changed()
            Dim o = Owner
            If o IsNot Nothing Then o.RequestLayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
        Public Overridable Sub BeginUpdate()
        End Sub
        Public Overridable Sub EndUpdate()
            Changed()
        End Sub
        Public Overrides Function ToString() As String
            Return If(Name <> "", Name, Text)
        End Function
    End Class

    Public Class LayoutItem
        Inherits BaseLayoutItem
    End Class

    ''' <summary>An item that holds a control; the layout places the control in the item's area, after its text.</summary>
    Public Class LayoutControlItem
        Inherits LayoutItem
        Private _control As Control
        Public Sub New()
        End Sub
        Public Sub New(parent As LayoutControlGroup)
            If parent IsNot Nothing Then parent.AddItem(Me)
        End Sub
        Public Sub New(layoutControl As LayoutControl, control As Control)
            Me.Control = control
            If layoutControl IsNot Nothing Then layoutControl.Root.AddItem(Me)
        End Sub
        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value : Changed()
            End Set
        End Property
        Public Property ControlName As String
        Public Property ContentVisible As Boolean = True
        Public Property FillControlToClientArea As Boolean = True
        Public Property TrimClientAreaToControl As Boolean = True
        Public Property ControlAlignment As ContentAlignment = ContentAlignment.TopLeft
        Public Property ControlMaxSize As Size
        Public Property ControlMinSize As Size
        Public Property AllowAutoAlignment As Boolean = True
        Public Property ContentHorzAlignment As Integer
        Public Property ContentVertAlignment As Integer
        Public Property HighlightFocusedItem As DefaultBoolean
        ''' <summary>The label that shows this item's text (made by the layout control).</summary>
        Friend CaptionLabel As Label
        Friend LastShown As Boolean?
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = False
        End Sub
        Public Sub New(parent As LayoutControlGroup)
            Me.New()
            If parent IsNot Nothing Then parent.AddItem(Me)
        End Sub
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
        Friend CaptionLabel As Label
    End Class

    ''' <summary>
    ''' The layout never draws a separator, so this item only takes up its area. DevExpress paints a
    ''' line for it.
    ''' </summary>
    Public Class SimpleSeparator
        Inherits BaseLayoutItem
        Public Sub New()
            TextVisible = False
        End Sub
    End Class

    ''' <summary>
    ''' Arrange creates no control for a splitter, and these properties are never read, so the user
    ''' cannot drag it. In DevExpress, a splitter lets the user resize the items next to it.
    ''' </summary>
    Public Class SplitterItem
        Inherits BaseLayoutItem
        Public Property ResizeMode As SplitterItemResizeMode
        Public Property IsCollapsible As DefaultBoolean
        Public Property FixedStyle As Integer
        Public Property ShowSplitGlyph As DefaultBoolean
    End Class

    Public Class LayoutGroupItemCollection
        Inherits Collection(Of BaseLayoutItem)
        Private ReadOnly _group As LayoutControlGroup
        Public Sub New(group As LayoutControlGroup)
            _group = group
        End Sub
        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items : Add(i) : Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BaseLayoutItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
        Public Function FindByName(name As String) As BaseLayoutItem
            Return Item(name)
        End Function
        Public ReadOnly Property ItemCount As Integer
            Get
                Return Count
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.Parent = _group
            If _group.Owner IsNot Nothing Then _group.Owner.RequestLayout()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item = Me(index)
            MyBase.RemoveItem(index)
            If item.Parent Is _group Then item.Parent = Nothing
            If _group.Owner IsNot Nothing Then _group.Owner.RequestLayout()
        End Sub
    End Class

    ''' <summary>A group of items; with borders it shows its caption around them.</summary>
    Public Class LayoutControlGroup
        Inherits LayoutItem
        Private _bordersVisible As Boolean = True
        Private _expanded As Boolean = True
        Private _enabled As Boolean = True
        ''' <summary>Enables or disables the controls of the group's items.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each i In Items
                    Dim lc = TryCast(i, LayoutControlItem)
                    If lc IsNot Nothing AndAlso lc.Control IsNot Nothing Then lc.Control.Enabled = value
                    Dim g = TryCast(i, LayoutControlGroup)
                    If g IsNot Nothing Then g.Enabled = value
                Next
            End Set
        End Property
        Friend _owner As LayoutControl
        Friend Frame As GroupBox
        Public Sub New()
            Items = New LayoutGroupItemCollection(Me)
        End Sub
        Public ReadOnly Property Items As LayoutGroupItemCollection
        Public ReadOnly Property AppearanceGroup As New AppearanceObject
        Public ReadOnly Property OptionsItemText As New OptionsItemTextGroup
        Public Property DefaultLayoutType As LayoutType
        Public Property LayoutMode As LayoutMode
        Public Property ExpandButtonVisible As Boolean
        Public Property ExpandOnDoubleClick As Boolean
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property CaptionImage As Image
        Public Property AllowCustomizeChildren As Boolean = True
        Public Property AllowDrawBackground As Boolean = True
        Public Property HeaderButtonsLocation As Integer
        Public Property GroupStyle As Integer
        Public Property GroupBordersVisible As Boolean
            Get
                Return _bordersVisible
            End Get
            Set(value As Boolean)
                _bordersVisible = value : Changed()
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value : Changed()
            End Set
        End Property
        Public Overrides ReadOnly Property Owner As LayoutControl
            Get
                If _owner IsNot Nothing Then Return _owner
                Return MyBase.Owner
            End Get
        End Property
        Public ReadOnly Property ItemCount As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Friend Overridable Function ShowsChild(item As BaseLayoutItem) As Boolean
            ' Children of a collapsed group are hidden, but the group keeps its full area.
            ' DevExpress shrinks a collapsed group down to its caption.
            Return _expanded
        End Function
        ''' <summary>Where the group's items start, within the group (inside the caption and border).</summary>
        Friend Overridable Function ContentOffset() As Point
            If _bordersVisible AndAlso Parent IsNot Nothing Then Return New Point(6, If(TextVisible, 22, 8))
            Return Point.Empty
        End Function
        Public Function AddItem() As LayoutControlItem
            Dim i As New LayoutControlItem
            AddItem(i)
            Return i
        End Function
        Public Function AddItem(text As String) As LayoutControlItem
            Dim i As New LayoutControlItem With {.Text = text}
            AddItem(i)
            Return i
        End Function
        Public Function AddItem(text As String, control As Control) As LayoutControlItem
            Dim i As New LayoutControlItem With {.Text = text, .Control = control}
            AddItem(i)
            Return i
        End Function
        ''' <summary>Adds an item below the others.</summary>
        Public Function AddItem(item As BaseLayoutItem) As BaseLayoutItem
            Dim bottom = 0
            For Each it In Items
                bottom = Math.Max(bottom, it.Location.Y + it.Size.Height)
            Next
            If item.Location.IsEmpty Then item.Location = New Point(0, bottom)
            If item.Size.Width = 100 AndAlso Width > 0 Then item.Size = New Size(Width - ContentOffset().X * 2, item.Size.Height)
            Items.Add(item)
            Dim lc = TryCast(item, LayoutControlItem)
            If lc IsNot Nothing AndAlso lc.Control IsNot Nothing AndAlso Owner IsNot Nothing AndAlso Not Owner.Controls.Contains(lc.Control) Then Owner.Controls.Add(lc.Control)
            Return item
        End Function
        ''' <summary>
        ''' The base item and insert type are ignored, so the item goes below the others. DevExpress
        ''' inserts it next to baseItem on the side that insertType names.
        ''' </summary>
        Public Function AddItem(item As BaseLayoutItem, baseItem As BaseLayoutItem, insertType As InsertType) As BaseLayoutItem
            Return AddItem(item)
        End Function
        Public Function AddGroup() As LayoutControlGroup
            Return AddGroup("")
        End Function
        Public Function AddGroup(text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup With {.Text = text}
            AddItem(g)
            Return g
        End Function
        Public Function AddTabbedGroup() As TabbedControlGroup
            Dim g As New TabbedControlGroup
            AddItem(g)
            Return g
        End Function
        Public Function Remove(item As BaseLayoutItem) As Boolean
            Return Items.Remove(item)
        End Function
        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    ''' <summary>Pages (groups) of which one is shown, chosen on a tab strip.</summary>
    Public Class TabbedControlGroup
        Inherits LayoutControlGroup
        Private _selected As LayoutControlGroup
        Friend Strip As TabControl
        Public Event SelectedPageChanged As LayoutTabPageChangedEventHandler
        Public Event SelectedPageChanging As LayoutTabPageChangingEventHandler
        Public Sub New()
            TabPages = New TabbedGroupPagesCollection(Me)
        End Sub
        Public ReadOnly Property TabPages As TabbedGroupPagesCollection
        Public ReadOnly Property AppearanceTabPage As New PageAppearance
        Public Property ShowTabHeader As DefaultBoolean
        Public Property MultiLine As DefaultBoolean
        Public Property HeaderOrientation As Integer
        Public Property SelectedTabPage As LayoutControlGroup
            Get
                If _selected Is Nothing AndAlso TabPages.Count > 0 Then Return TabPages(0)
                Return _selected
            End Get
            Set(value As LayoutControlGroup)
                Dim old = SelectedTabPage
                If old Is value Then Return
                Dim ce As New LayoutTabPageChangingEventArgs(old, value)
                RaiseEvent SelectedPageChanging(Me, ce)
                If ce.Cancel Then Return
                _selected = value
                Changed()
                RaiseEvent SelectedPageChanged(Me, New LayoutTabPageChangedEventArgs(old, value))
            End Set
        End Property
        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(SelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TabPages(value)
            End Set
        End Property
        Friend Overrides Function ShowsChild(item As BaseLayoutItem) As Boolean
            Return item Is SelectedTabPage
        End Function
        Friend Overrides Function ContentOffset() As Point
            Return New Point(2, 24)
        End Function
        Public Function AddTabPage() As LayoutControlGroup
            Return AddTabPage("")
        End Function
        Public Function AddTabPage(text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup With {.Text = text, .Size = New Size(Math.Max(Width - 4, 10), Math.Max(Height - 26, 10))}
            TabPages.Add(g)
            Return g
        End Function
        Public Function InsertTabPage(index As Integer, page As LayoutControlGroup) As LayoutControlGroup
            TabPages.Insert(index, page)
            Return page
        End Function
    End Class

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class TabbedGroupPagesCollection
        Inherits Collection(Of LayoutControlGroup)
        Private ReadOnly _group As TabbedControlGroup
        Public Sub New(group As TabbedControlGroup)
            _group = group
        End Sub
        Public Sub AddRange(pages As BaseLayoutItem())
            For Each p In pages : Add(DirectCast(p, LayoutControlGroup)) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As LayoutControlGroup)
            MyBase.InsertItem(index, item)
            item.Parent = _group
            If Not _group.Items.Contains(item) Then _group.Items.Add(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim p = Me(index)
            MyBase.RemoveItem(index)
            _group.Items.Remove(p)
        End Sub
    End Class

    Public Class LayoutTabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As LayoutControlGroup, page As LayoutControlGroup)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
        Public ReadOnly Property Page As LayoutControlGroup
        Public ReadOnly Property PrevPage As LayoutControlGroup
    End Class
    Public Delegate Sub LayoutTabPageChangedEventHandler(sender As Object, e As LayoutTabPageChangedEventArgs)
    Public Class LayoutTabPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(prevPage As LayoutControlGroup, page As LayoutControlGroup)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
        Public ReadOnly Property Page As LayoutControlGroup
        Public ReadOnly Property PrevPage As LayoutControlGroup
    End Class
    Public Delegate Sub LayoutTabPageChangingEventHandler(sender As Object, e As LayoutTabPageChangingEventArgs)

    Public Class HiddenItemsCollection
        Inherits Collection(Of BaseLayoutItem)
        Public Function FindByName(name As String) As BaseLayoutItem
            Return Me.FirstOrDefault(Function(i) i.Name = name)
        End Function
        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items : Add(i) : Next
        End Sub
    End Class

    ''' <summary>Places its controls by the items of Root (see the file's head).</summary>
    Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize, IStyleController
        Private _root As LayoutControlGroup
        Private _init As Integer
        Private _arranging As Boolean
        ''' <summary>
        ''' Nothing in this stub raises this event. DevExpress raises it when a restored layout's
        ''' version differs from LayoutVersion.
        ''' </summary>
        Public Event LayoutUpgrade As LayoutUpgadeEventHandler
        Public Event ShowCustomization As EventHandler
        Public Event HideCustomization As EventHandler
        Public Sub New()
            Root = New LayoutControlGroup With {.Name = "Root", .GroupBordersVisible = False, .TextVisible = False}
        End Sub
        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                If _root IsNot Nothing Then _root._owner = Nothing
                _root = value
                If value IsNot Nothing Then value._owner = Me
                RequestLayout()
            End Set
        End Property
        Public ReadOnly Property HiddenItems As New HiddenItemsCollection
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me) Implements IStyleController.LookAndFeel
        Public ReadOnly Property Appearance As New LayoutAppearanceCollection
        Private ReadOnly Property StyleAppearance As AppearanceObject Implements IStyleController.Appearance
            Get
                Return Appearance.Control
            End Get
        End Property
        Private _customization As Form
        ''' <summary>The open customization window (it lists the hidden items), or Nothing.</summary>
        Public ReadOnly Property CustomizationForm As Form
            Get
                Return If(_customization Is Nothing OrElse _customization.IsDisposed, Nothing, _customization)
            End Get
        End Property
        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsSerialization As New OptionsSerialization
        Public Property AllowCustomizationMenu As Boolean = True
        Public Property AllowCustomization As Boolean = True
        Public Property LayoutVersion As String = ""
        Public Property CustomizationMode As Integer
        Public Property ShowCustomizationForm2 As Boolean
        ''' <summary>Every item of the layout (all levels).</summary>
        Public ReadOnly Property Items As List(Of BaseLayoutItem)
            Get
                Dim l As New List(Of BaseLayoutItem)
                If _root IsNot Nothing Then Collect(_root, l)
                l.AddRange(HiddenItems.Where(Function(h) Not l.Contains(h)))
                Return l
            End Get
        End Property
        Private Shared Sub Collect(g As LayoutControlGroup, l As List(Of BaseLayoutItem))
            For Each i In g.Items
                l.Add(i)
                If TypeOf i Is LayoutControlGroup Then Collect(DirectCast(i, LayoutControlGroup), l)
            Next
        End Sub
        Public Function GetControlByName(name As String) As Control
            Dim found = Controls.Find(name, True)
            Return If(found.Length > 0, found(0), Nothing)
        End Function
        Public Function GetItemByControl(control As Control) As LayoutControlItem
            Return Items.OfType(Of LayoutControlItem).FirstOrDefault(Function(i) i.Control Is control)
        End Function
        ''' <summary>
        ''' This always returns Root, whatever the point. DevExpress returns the group found under
        ''' the given point.
        ''' </summary>
        Public Function GetGroupAtPoint(p As Point) As LayoutControlGroup
            Return _root
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = Math.Max(0, _init - 1)
            RequestLayout()
        End Sub
        Public Sub BeginUpdate()
            _init += 1
        End Sub
        Public Sub EndUpdate()
            EndInit()
        End Sub
        ''' <summary>
        ''' This only lays the items out again at their current sizes. DevExpress resizes the items
        ''' to fit their contents.
        ''' </summary>
        Public Sub BestFit()
            RequestLayout()
        End Sub
        Public Sub ShowCustomizationForm()
            If CustomizationForm Is Nothing Then
                ' The window is only a list of hidden item names, and the OptionsCustomizationForm
                ' settings are never read. In DevExpress, the customization form lets the user
                ' drag items back into the layout and rearrange them.
                _customization = New Form With {.Text = "Customization", .FormBorderStyle = FormBorderStyle.SizableToolWindow, .ShowInTaskbar = False, .Size = New Size(220, 300)}
                Dim list As New ListBox With {.Dock = DockStyle.Fill}
                For Each i In HiddenItems : list.Items.Add(If(String.IsNullOrEmpty(i.Text), i.Name, i.Text)) : Next
                _customization.Controls.Add(list)
            End If
            _customization.Owner = FindForm()
            _customization.Show()
            _customization.BringToFront()
            RaiseEvent ShowCustomization(Me, EventArgs.Empty)
        End Sub
        Public Sub HideCustomizationForm()
            If CustomizationForm Is Nothing Then Return
            RaiseEvent HideCustomization(Me, EventArgs.Empty)
            _customization.Close()
        End Sub
        ''' <summary>The layout file keeps the items the user hid to the customization window;
        ''' restoring hides them again. Positions and sizes stay the designed ones.</summary>
        Public Sub SaveLayoutToXml(path As String)
            ' Only the names of hidden items are written. The XML that DevExpress writes holds the
            ' whole layout, so files from the two are not interchangeable.
            Dim doc As New Global.System.Xml.XmlDocument
            Dim root = doc.AppendChild(doc.CreateElement("Layout"))
            For Each i In HiddenItems.Where(Function(h) h.Name <> "")
                Dim e = doc.CreateElement("Hidden")
                e.SetAttribute("Name", i.Name)
                root.AppendChild(e)
            Next
            doc.Save(path)
        End Sub
        Public Sub RestoreLayoutFromXml(path As String)
            Dim doc As New Global.System.Xml.XmlDocument
            Try
                doc.Load(path)
            Catch ex As Global.System.Xml.XmlException
                Return
            End Try
            For Each e As Global.System.Xml.XmlElement In doc.SelectNodes("/Layout/Hidden")
                Dim item = Items.FirstOrDefault(Function(i) i.Name = e.GetAttribute("Name"))
                If item IsNot Nothing Then item.HideToCustomization()
            Next
        End Sub
        ''' <summary>
        ''' The stream and registry save and restore methods have empty bodies in this stub. In
        ''' DevExpress they save and restore the layout the same way the XML methods do.
        ''' </summary>
        Public Sub SaveLayoutToStream(stream As IO.Stream)
        End Sub
        Public Sub RestoreLayoutFromStream(stream As IO.Stream)
        End Sub
        Public Sub SaveLayoutToRegistry(path As String)
        End Sub
        Public Sub RestoreLayoutFromRegistry(path As String)
        End Sub
        ''' <summary>Form scaling (AutoScale) scales the items' positions and sizes with the controls.</summary>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
            MyBase.ScaleControl(factor, specified)
            If (factor.Width = 1.0F AndAlso factor.Height = 1.0F) OrElse (specified And BoundsSpecified.Size) = 0 Then Return
            _arranging = True
            Try
                Dim all = Items
                If _root IsNot Nothing AndAlso Not all.Contains(_root) Then all.Add(_root)
                For Each i In all
                    i.Location = New Point(CInt(i.X * factor.Width), CInt(i.Y * factor.Height))
                    i.Size = New Size(CInt(i.Width * factor.Width), CInt(i.Height * factor.Height))
                    If Not i.TextSize.IsEmpty Then i.TextSize = New Size(CInt(i.TextSize.Width * factor.Width), CInt(i.TextSize.Height * factor.Height))
                Next
            Finally
                _arranging = False
            End Try
            RequestLayout()
        End Sub
        Friend Sub RequestLayout()
            If _init = 0 AndAlso Not _arranging Then PerformLayout()
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If _init > 0 OrElse _arranging OrElse _root Is Nothing Then Return
            _arranging = True
            Try
                Dim grow As New Size(ClientSize.Width - _root.Width, ClientSize.Height - _root.Height)
                If _root.Width <= 0 OrElse _root.Height <= 0 Then grow = Size.Empty
                Arrange(_root, New Rectangle(AutoScrollPosition, _root.Size + grow), True)
                For Each h In HiddenItems.OfType(Of LayoutControlItem)()
                    If h.Control IsNot Nothing AndAlso h.Control.Parent Is Me Then h.Control.Visible = False : h.LastShown = False
                    If h.CaptionLabel IsNot Nothing Then h.CaptionLabel.Visible = False
                Next
            Finally
                _arranging = False
            End Try
        End Sub
        ''' <summary>Places a group's items inside area (the group's own rectangle on this control).</summary>
        Private Sub Arrange(g As LayoutControlGroup, area As Rectangle, visible As Boolean)
            Dim off = g.ContentOffset()
            Dim grow As New Size(area.Width - g.Width, area.Height - g.Height)
            visible = visible AndAlso g.ActuallyVisible
            ShowGroupFrame(g, area, visible)
            ShowTabStrip(TryCast(g, TabbedControlGroup), area, visible)
            Dim inner = If(g.Parent Is Nothing, 0, off.X * 2)
            Dim innerBottom = If(g.Parent Is Nothing, 0, off.Y + off.X)
            For Each item In g.Items
                Dim r As New Rectangle(area.X + off.X + item.X, area.Y + off.Y + item.Y, item.Width, item.Height)
                If TypeOf g Is TabbedControlGroup Then r = New Rectangle(area.X + off.X, area.Y + off.Y, area.Width - off.X * 2, area.Height - off.Y - off.X)
                If g.Width > 0 AndAlso item.X + item.Width >= g.Width - inner - 1 Then r.Width += grow.Width
                If g.Height > 0 AndAlso item.Y + item.Height >= g.Height - innerBottom - 1 Then r.Height += grow.Height
                Dim shown = visible AndAlso item.ActuallyVisible
                If TypeOf item Is LayoutControlGroup Then
                    Arrange(DirectCast(item, LayoutControlGroup), r, visible)
                ElseIf TypeOf item Is LayoutControlItem Then
                    PlaceItem(DirectCast(item, LayoutControlItem), r, shown)
                ElseIf TypeOf item Is SimpleLabelItem Then
                    Dim s = DirectCast(item, SimpleLabelItem)
                    If s.CaptionLabel Is Nothing Then s.CaptionLabel = NewLabel()
                    s.CaptionLabel.Text = s.Text
                    s.AppearanceItemCaption.ApplyTo(s.CaptionLabel)
                    s.CaptionLabel.Bounds = Shrink(r, s.Padding)
                    s.CaptionLabel.Visible = shown
                End If
            Next
        End Sub
        Private Function NewLabel() As Label
            Dim l As New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.Transparent, .Tag = "LayoutCaption"}
            Controls.Add(l)
            Return l
        End Function
        Private Shared Function Shrink(r As Rectangle, p As Padding) As Rectangle
            Return New Rectangle(r.X + p.Left, r.Y + p.Top, Math.Max(0, r.Width - p.Left - p.Right), Math.Max(0, r.Height - p.Top - p.Bottom))
        End Function
        Private Sub PlaceItem(item As LayoutControlItem, r As Rectangle, shown As Boolean)
            Dim c = r
            c = Shrink(c, item.Padding)
            Dim hasText = item.TextVisible AndAlso item.Text <> ""
            If item.TextVisible AndAlso item.Text <> "" Then
                If item.CaptionLabel Is Nothing Then item.CaptionLabel = NewLabel()
                Dim lbl = item.CaptionLabel
                lbl.Text = item.Text
                item.AppearanceItemCaption.ApplyTo(lbl)
                If item.AppearanceItemCaption.Options.UseTextOptions Then lbl.TextAlign = item.AppearanceItemCaption.TextOptions.ContentAlignment()
                Dim ts = item.TextSize
                ' Each label is measured on its own. DevExpress's default text alignment gives all
                ' labels in the layout a common width, so its controls line up, while here
                ' controls of neighbouring items need not.
                If ts.Width <= 0 OrElse ts.Height <= 0 Then ts = TextRenderer.MeasureText(item.Text, lbl.Font) + New Size(2, 2)
                Dim gap = Math.Max(item.TextToControlDistance, 0)
                Select Case item.TextLocation
                    Case Locations.Top
                        lbl.Bounds = New Rectangle(c.X, c.Y, c.Width, ts.Height)
                        c = New Rectangle(c.X, c.Y + ts.Height + gap, c.Width, Math.Max(0, c.Height - ts.Height - gap))
                    Case Locations.Bottom
                        lbl.Bounds = New Rectangle(c.X, c.Bottom - ts.Height, c.Width, ts.Height)
                        c = New Rectangle(c.X, c.Y, c.Width, Math.Max(0, c.Height - ts.Height - gap))
                    Case Locations.Right
                        lbl.Bounds = New Rectangle(c.Right - ts.Width, c.Y, ts.Width, Math.Min(c.Height, Math.Max(ts.Height, 20)))
                        c = New Rectangle(c.X, c.Y, Math.Max(0, c.Width - ts.Width - gap), c.Height)
                    Case Else
                        lbl.Bounds = New Rectangle(c.X, c.Y, ts.Width, Math.Min(c.Height, Math.Max(ts.Height, 20)))
                        c = New Rectangle(c.X + ts.Width + gap, c.Y, Math.Max(0, c.Width - ts.Width - gap), c.Height)
                End Select
                lbl.Visible = shown
            ElseIf item.CaptionLabel IsNot Nothing Then
                item.CaptionLabel.Visible = False
            End If
            Dim ctl = item.Control
            If ctl Is Nothing Then Return
            If ctl.Parent Is Nothing Then Controls.Add(ctl)
            If ctl.Parent IsNot Me Then Return
            ctl.Bounds = c
            ' Visible is set only when the item's own visibility changes, so code that hides the control itself is obeyed.
            Dim want = shown AndAlso item.ContentVisible
            If item.LastShown Is Nothing OrElse item.LastShown.Value <> want Then
                If item.LastShown IsNot Nothing OrElse Not want Then ctl.Visible = want
                item.LastShown = want
            End If
        End Sub
        Private Sub ShowGroupFrame(g As LayoutControlGroup, area As Rectangle, visible As Boolean)
            Dim want = g.Parent IsNot Nothing AndAlso g.GroupBordersVisible AndAlso Not TypeOf g.Parent Is TabbedControlGroup AndAlso Not TypeOf g Is TabbedControlGroup
            If Not want Then
                If g.Frame IsNot Nothing Then g.Frame.Visible = False
                Return
            End If
            If g.Frame Is Nothing Then
                g.Frame = New GroupBox With {.Tag = "LayoutGroup"}
                Controls.Add(g.Frame)
            End If
            g.Frame.Text = If(g.TextVisible, g.Text, "")
            g.AppearanceGroup.ApplyTo(g.Frame)
            g.Frame.Bounds = area
            g.Frame.Visible = visible
            g.Frame.SendToBack()
        End Sub
        Private Sub ShowTabStrip(t As TabbedControlGroup, area As Rectangle, visible As Boolean)
            If t Is Nothing Then Return
            If t.Strip Is Nothing Then
                t.Strip = New TabControl With {.Tag = "LayoutTabs", .TabStop = False}
                Controls.Add(t.Strip)
                AddHandler t.Strip.SelectedIndexChanged, Sub()
                                                             If t.Strip.SelectedIndex >= 0 AndAlso t.Strip.SelectedIndex < t.TabPages.Count Then t.SelectedTabPage = t.TabPages(t.Strip.SelectedIndex)
                                                         End Sub
            End If
            Dim names = t.TabPages.Select(Function(p) p.Text).ToList()
            If t.Strip.TabPages.Count <> names.Count OrElse Enumerable.Range(0, names.Count).Any(Function(i) t.Strip.TabPages(i).Text <> names(i)) Then
                t.Strip.TabPages.Clear()
                For Each n In names : t.Strip.TabPages.Add(n) : Next
            End If
            If t.SelectedTabPageIndex >= 0 AndAlso t.Strip.SelectedIndex <> t.SelectedTabPageIndex Then t.Strip.SelectedIndex = t.SelectedTabPageIndex
            t.Strip.Bounds = area
            t.Strip.Visible = visible
            t.Strip.SendToBack()
        End Sub
    End Class

    Public Class LayoutAppearanceCollection
        Public ReadOnly Property Control As New AppearanceObject
        Public ReadOnly Property ControlFocused As New AppearanceObject
        Public ReadOnly Property ControlDisabled As New AppearanceObject
        Public ReadOnly Property ControlReadOnly As New AppearanceObject
        Public ReadOnly Property ControlDropDown As New AppearanceObject
        Public ReadOnly Property DisabledLayoutItem As New AppearanceObject
        Public ReadOnly Property DisabledLayoutGroupCaption As New AppearanceObject
    End Class

    Public Class LayoutControlItemCollection
        Inherits Collection(Of LayoutControlItem)
    End Class
End Namespace
