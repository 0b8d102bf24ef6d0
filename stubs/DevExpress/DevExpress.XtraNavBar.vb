' Plain stand-in for the DevExpress.XtraNavBar namespace of the DevExpress WinForms suite: a navigation
' bar of groups (header buttons) and item links (LinkLabels); clicking a link raises LinkClicked.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraNavBar
    ''' <summary>
    ''' Imitates the DevExpress navigation bar with plain WinForms controls. A change to an owned
    ''' group, link or item calls NavBarControl.Rebuild, which throws away and recreates a Button
    ''' for each visible group and a LinkLabel for each visible link. The real control paints its
    ''' groups and links itself.
    ''' </summary>
    Public Enum NavPaneState
        Expanded
        Collapsed
    End Enum
    Public Enum NavBarGroupStyle
        [Default]
        LargeIconsText
        SmallIconsText
        LargeIconsList
        SmallIconsList
        ControlContainer
    End Enum

    ''' <summary>How the control shows its groups: the side bar and navigation pane open one group at a time (the active one).</summary>
    Public Enum NavBarViewKind
        [Default]
        ExplorerBar
        SideBar
        NavigationPane
    End Enum

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class
    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)
    Public Class NavBarGroupEventArgs
        Inherits EventArgs
        Public Sub New(group As NavBarGroup)
            Me.Group = group
        End Sub
        Public ReadOnly Property Group As NavBarGroup
    End Class
    Public Delegate Sub NavBarGroupEventHandler(sender As Object, e As NavBarGroupEventArgs)

    Public Class NavElement
        Inherits Component
        Private _caption As String = ""
        Private _visible As Boolean = True
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Hint As String
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property SmallImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property SuperTip As SuperToolTip
        ''' <summary>
        ''' These appearance objects are only held, and nothing in this stub reads them. In
        ''' DevExpress they set the fonts and colours used to paint the element.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Friend Owner As NavBarControl
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value : Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Changed()
            End Set
        End Property
        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.Rebuild()
        End Sub
    End Class

    Public Class NavBarItem
        Inherits NavElement
        Private _enabled As Boolean = True
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event LinkPressed As NavBarLinkEventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public ReadOnly Property Links As New List(Of NavBarItemLink)
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value : Changed()
            End Set
        End Property
        Public Property CanDrag As Boolean
        Public Property AllowAutoSelect As Boolean = True
        Public Property NavBar As NavBarControl
            Get
                Return Owner
            End Get
            Set(value As NavBarControl)
                Owner = value
            End Set
        End Property
        Friend Sub RaiseClicked(link As NavBarItemLink)
            ' Both events fire together here once the link is clicked, pressed first. DevExpress
            ' raises LinkPressed when the mouse button goes down, before the click completes.
            RaiseEvent LinkPressed(Me, New NavBarLinkEventArgs(link))
            RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(link))
            If Owner IsNot Nothing Then Owner.RaiseLinkClicked(link)
        End Sub
    End Class

    Public Class NavBarItemLink
        Public Sub New(item As NavBarItem)
            Me.Item = item
            item.Links.Add(Me)
        End Sub
        Public ReadOnly Property Item As NavBarItem
        Public Property Group As NavBarGroup
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
        Public Property Visible As Boolean
            Get
                Return Item.Visible
            End Get
            Set(value As Boolean)
                Item.Visible = value
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return Item.Enabled
            End Get
            Set(value As Boolean)
                Item.Enabled = value
            End Set
        End Property
        Public ReadOnly Property NavBar As NavBarControl
            Get
                Return Item.Owner
            End Get
        End Property
        Public Sub PerformClick()
            If Item.Enabled Then Item.RaiseClicked(Me)
        End Sub
    End Class

    Public Class NavLinkCollection
        Inherits Collection(Of NavBarItemLink)
        Private ReadOnly _group As NavBarGroup
        Public Sub New(group As NavBarGroup)
            _group = group
        End Sub
        Public Overloads Function Add(item As NavBarItem) As NavBarItemLink
            Dim l As New NavBarItemLink(item)
            Add(l)
            Return l
        End Function
        Public Sub AddRange(links As NavBarItemLink())
            For Each l In links : Add(l) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItemLink)
            MyBase.InsertItem(index, item)
            item.Group = _group
            If _group.Owner IsNot Nothing Then _group.Owner.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If _group.Owner IsNot Nothing Then _group.Owner.Rebuild()
        End Sub
    End Class

    Public Class NavBarGroup
        Inherits NavElement
        Private _expanded As Boolean
        Public Sub New()
            ItemLinks = New NavLinkCollection(Me)
        End Sub
        Public Sub New(caption As String)
            Me.New() : Me.Caption = caption
        End Sub
        Public ReadOnly Property ItemLinks As NavLinkCollection
        Public Property GroupStyle As NavBarGroupStyle
        Public Property NavigationPaneVisible As Boolean = True
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Property GroupClientHeight As Integer = 100
        Public Property GroupCaptionUseImage As Integer
        Public Property UseSmallImage As Boolean = True
        Public Property DragDropFlags As Integer
        Public ReadOnly Property AppearanceBackground As New AppearanceObject
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value : Changed()
            End Set
        End Property
        Public Property NavBar As NavBarControl
            Get
                Return Owner
            End Get
            Set(value As NavBarControl)
                Owner = value
            End Set
        End Property
        Public Function AddItem() As NavBarItemLink
            Dim item As New NavBarItem
            If Owner IsNot Nothing Then Owner.Items.Add(item)
            Return ItemLinks.Add(item)
        End Function
    End Class

    Public Class NavGroupCollection
        Inherits Collection(Of NavBarGroup)
        Private ReadOnly _owner As NavBarControl
        Public Sub New(owner As NavBarControl)
            _owner = owner
        End Sub
        Public Overloads Function Add() As NavBarGroup
            Dim g As New NavBarGroup
            Add(g)
            Return g
        End Function
        Public Sub AddRange(groups As NavBarGroup())
            For Each g In groups : Add(g) : Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As NavBarGroup
            Get
                Return Me.FirstOrDefault(Function(g) g.Name = name OrElse g.Caption = name)
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.Rebuild()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _owner.Rebuild()
        End Sub
    End Class

    Public Class NavItemCollection
        Inherits Collection(Of NavBarItem)
        Private ReadOnly _owner As NavBarControl
        Public Sub New(owner As NavBarControl)
            _owner = owner
        End Sub
        Public Overloads Function Add() As NavBarItem
            Dim i As New NavBarItem
            Add(i)
            Return i
        End Function
        Public Sub AddRange(items As NavBarItem())
            For Each i In items : Add(i) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
        End Sub
    End Class

    Public Class NavBarGroupControlContainer
        Inherits ScrollableControl
        Public Sub New()
            AutoScroll = True
        End Sub
        Public Property OwnerGroup As NavBarGroup
    End Class

    Public Class NavBarGroupControlContainerWrapper
        Inherits Panel
    End Class

    Public Class OptionsNavPane
        Private ReadOnly _owner As NavBarControl
        Private _state As NavPaneState
        Public Sub New(owner As NavBarControl)
            _owner = owner
        End Sub
        Public Property NavPaneState As NavPaneState
            Get
                Return _state
            End Get
            Set(value As NavPaneState)
                If _state = value Then Return
                _state = value
                ' This only raises NavPaneStateChanged, and the pane keeps its width and layout.
                ' In DevExpress, collapsing the navigation pane shrinks it to a narrow strip.
                _owner.OnNavPaneStateChanged()
            End Set
        End Property
        Public Property ExpandedWidth As Integer
        Public Property ShowExpandButton As Boolean = True
        Public Property ShowOverflowPanel As Boolean = True
        Public Property ShowOverflowButton As Boolean = True
        Public Property ShowSplitter As Boolean = True
        Public Property AllowOptionsMenuItem As Boolean
        Public Property CollapsedWidth As Integer
    End Class

    ''' <summary>Groups stacked top to bottom; an expanded group lists its links (or shows its control container).</summary>
    Public Class NavBarControl
        Inherits Panel
        Implements ISupportInitialize
        Private _active As NavBarGroup
        Private _init As Integer
        Private ReadOnly _stack As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Event ActiveGroupChanged As NavBarGroupEventHandler
        Public Event GroupExpanded As NavBarGroupEventHandler
        Public Event GroupCollapsed As NavBarGroupEventHandler
        Public Event NavPaneStateChanged As EventHandler
        Public Sub New()
            Groups = New NavGroupCollection(Me)
            Items = New NavItemCollection(Me)
            OptionsNavPane = New OptionsNavPane(Me)
            Controls.Add(_stack)
        End Sub
        Public ReadOnly Property Groups As NavGroupCollection
        Public ReadOnly Property Items As NavItemCollection
        Public ReadOnly Property OptionsNavPane As OptionsNavPane
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property Appearance As New NavBarAppearances
        Public Property NavigationPaneMaxVisibleGroups As Integer = -1
        Public Property NavigationPaneGroupClientHeight As Integer
        Public Property NavigationPaneOverflowPanelUseSmallImages As Boolean
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property StoreDefaultPaintStyleName As Boolean
        Public Property SkinExplorerBarViewScrollStyle As Integer
        Public Property ExplorerBarGroupInterval As Integer
        Public Property AllowSelectedLink As Boolean
        Public Property LinkSelectionMode As Integer
        ''' <summary>
        ''' This stub stores View and PaintStyleName but ignores them. Only PaintStyleKind set to
        ''' SideBar or NavigationPane changes behaviour, by keeping one group open. In DevExpress
        ''' these settings choose how the whole control is painted.
        ''' </summary>
        Public Property View As Object
        Public Property PaintStyleKind As NavBarViewKind
        Public Property PaintStyleName As String
        Public Property ShowGroupHint As Boolean
        Public Property ShowLinkHint As Boolean
        Public Property HotTrackedItemCursor As Cursor
        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return MyBase.BorderStyle
            End Get
            Set(value As BorderStyle)
                MyBase.BorderStyle = value
            End Set
        End Property
        ''' <summary>The group last pressed (its header clicked), else the active group.</summary>
        Public Property PressedGroup As NavBarGroup
        Public Property ActiveGroup As NavBarGroup
            Get
                If _active Is Nothing Then Return Groups.FirstOrDefault(Function(g) g.Visible)
                Return _active
            End Get
            Set(value As NavBarGroup)
                If _active Is value Then Return
                _active = value
                _init += 1
                If OneGroupOpen Then
                    For Each g In Groups.Where(Function(x) x IsNot value)
                        g.Expanded = False
                    Next
                End If
                If value IsNot Nothing Then value.Expanded = True
                _init -= 1
                Rebuild()
                RaiseEvent ActiveGroupChanged(Me, New NavBarGroupEventArgs(value))
            End Set
        End Property
        ''' <summary>The side bar and navigation pane show only the active group's contents.</summary>
        Private ReadOnly Property OneGroupOpen As Boolean
            Get
                Return PaintStyleKind = NavBarViewKind.SideBar OrElse PaintStyleKind = NavBarViewKind.NavigationPane
            End Get
        End Property
        Friend Sub OnNavPaneStateChanged()
            RaiseEvent NavPaneStateChanged(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseLinkClicked(link As NavBarItemLink)
            RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(link))
        End Sub
        ''' <summary>Shows the groups again: a header button per visible group, its links or container when expanded.</summary>
        Friend Sub Rebuild()
            ' Rebuild does nothing while a BeginInit or BeginUpdate is open, and the matching
            ' EndInit or EndUpdate rebuilds once. Each rebuild disposes every stack child except
            ' group control containers, which belong to their groups and are re-added when
            ' expanded.
            If _init > 0 Then Return
            _stack.SuspendLayout()
            For Each c As Control In _stack.Controls.Cast(Of Control).ToList()
                _stack.Controls.Remove(c)
                If Not TypeOf c Is NavBarGroupControlContainer Then c.Dispose()
            Next
            Dim w = Math.Max(_stack.ClientSize.Width - 4, 60)
            For Each g In Groups.Where(Function(x) x.Visible)
                Dim grp = g
                Dim header As New Button With {.Text = g.Caption, .Width = w, .Height = 24, .TextAlign = ContentAlignment.MiddleLeft, .Tag = g, .Image = g.SmallImage, .ImageAlign = ContentAlignment.MiddleLeft, .TextImageRelation = TextImageRelation.ImageBeforeText}
                AddHandler header.Click, Sub()
                                             PressedGroup = grp
                                             If OneGroupOpen Then
                                                 ' A pressed header makes its group the active (open) one.
                                                 ActiveGroup = grp
                                                 OnMouseClick(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                                 Return
                                             End If
                                             grp.Expanded = Not grp.Expanded
                                             If grp.Expanded Then _active = grp
                                             RaiseEvent ActiveGroupChanged(Me, New NavBarGroupEventArgs(grp))
                                             If grp.Expanded Then RaiseEvent GroupExpanded(Me, New NavBarGroupEventArgs(grp)) Else RaiseEvent GroupCollapsed(Me, New NavBarGroupEventArgs(grp))
                                             ' The header is part of the control: its click is the control's MouseClick too.
                                             OnMouseClick(New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                         End Sub
                _stack.Controls.Add(header)
                If Not g.Expanded Then Continue For
                If g.GroupStyle = NavBarGroupStyle.ControlContainer AndAlso g.ControlContainer IsNot Nothing Then
                    g.ControlContainer.Width = w
                    g.ControlContainer.Height = Math.Max(g.GroupClientHeight, 40)
                    _stack.Controls.Add(g.ControlContainer)
                    Continue For
                End If
                For Each l In g.ItemLinks.Where(Function(x) x.Item.Visible)
                    Dim link = l
                    Dim ll As New LinkLabel With {.Text = l.Caption, .Width = w - 12, .Height = 20, .Enabled = l.Item.Enabled, .Tag = l, .Margin = New Padding(12, 0, 0, 0), .TextAlign = ContentAlignment.MiddleLeft}
                    AddHandler ll.LinkClicked, Sub() link.PerformClick()
                    _stack.Controls.Add(ll)
                Next
            Next
            _stack.ResumeLayout()
        End Sub
        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If _stack IsNot Nothing AndAlso IsHandleCreated Then Rebuild()
        End Sub
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            ' A group control container put directly on the control is taken off again, so it
            ' appears only in the stack under its expanded group. DevExpress keeps these
            ' containers as children of the navigation bar.
            If TypeOf e.Control Is NavBarGroupControlContainer Then Controls.Remove(e.Control)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = Math.Max(0, _init - 1)
            Rebuild()
        End Sub
        Public Sub BeginUpdate()
            _init += 1
        End Sub
        Public Sub EndUpdate()
            EndInit()
        End Sub
    End Class

    Public Class NavBarAppearances
        Public ReadOnly Property Background As New AppearanceObject
        Public ReadOnly Property GroupHeader As New AppearanceObject
        Public ReadOnly Property GroupHeaderActive As New AppearanceObject
        Public ReadOnly Property GroupHeaderHotTracked As New AppearanceObject
        Public ReadOnly Property GroupHeaderPressed As New AppearanceObject
        Public ReadOnly Property GroupBackground As New AppearanceObject
        Public ReadOnly Property Item As New AppearanceObject
        Public ReadOnly Property ItemHotTracked As New AppearanceObject
        Public ReadOnly Property ItemPressed As New AppearanceObject
        Public ReadOnly Property ItemDisabled As New AppearanceObject
        Public ReadOnly Property NavigationPaneHeader As New AppearanceObject
        Public ReadOnly Property Hint As New AppearanceObject
    End Class

    Public Enum NavBarStringId
        NavPaneChevronHint
        NavPaneMenuAddRemoveButtons
        NavPaneMenuShowFewerButtons
        NavPaneMenuShowMoreButtons
    End Enum

    Public Class NavBarLocalizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of NavBarStringId)
    End Class
End Namespace
