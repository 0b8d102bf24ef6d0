' Plain stand-in for the DevExpress.XtraBars namespace of the DevExpress WinForms suite: bar manager,
' bars and bar items over a ToolStrip/ContextMenuStrip; clicking an item raises ItemClick.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraBars
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum
    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum
    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public ReadOnly Property AppearancesBar As New AppearanceObject
        Public Property PaintStyleName As String = ""
        Public ReadOnly Property PropertiesBar As New BarManagerProperties
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class BarManagerProperties
        Public Property AllowLinkLighting As Boolean = True
        Public Property DefaultGlyphSize As Size
        Public Property DefaultLargeGlyphSize As Size
    End Class

    Public Class DefaultBarAndDockingController
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Controller As New BarAndDockingController
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class
    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItemLink
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        ''' <summary>
        ''' Visible on a link is never read, so a hidden link still gets a tool strip item, while
        ''' DevExpress hides it.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item : Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Dim l As New BarItemLink(item)
            Add(l)
            Return l
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l = Add(item)
            l.BeginGroup = beginGroup
            Return l
        End Function
        Public Sub AddRange(items As BarItem())
            For Each i In items : Add(i) : Next
        End Sub
    End Class

    ''' <summary>A command of a bar or menu; shown as a ToolStrip item.</summary>
    Public Class BarItem
        Inherits Component
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility
        Friend ReadOnly Shown As New List(Of ToolStripItem)
        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler
        Public Property Name As String = ""
        Public Property Id As Integer
        Public Property Tag As Object
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        Public Property ImageIndex As Integer = -1
        Public Property LargeImageIndex As Integer = -1
        Public Property Hint As String
        Public Property Description As String
        Public Property ItemShortcut As BarShortcut
        Public Property SuperTip As SuperToolTip
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Category As Object
        Public Property Manager As BarManager
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property Links As New List(Of BarItemLink)
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                For Each t In Shown : t.Text = value : Next
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                For Each t In Shown : t.Enabled = value : Next
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                For Each t In Shown : t.Visible = value = BarItemVisibility.Always OrElse value = BarItemVisibility.OnlyInRuntime : Next
            End Set
        End Property
        Public Sub PerformClick()
            If Not _enabled Then Return
            Dim e As New ItemClickEventArgs(Me, Links.FirstOrDefault())
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
            ' The manager's ItemClick fires only when the item's Manager is set, and adding the
            ' item to BarManager.Items does not set it. DevExpress raises it for each item of the
            ' manager.
            If Manager IsNot Nothing Then Manager.RaiseItemClick(e)
        End Sub
        Friend Overridable Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim t As ToolStripItem = If(inMenu, New ToolStripMenuItem(_caption, Glyph), New ToolStripButton(_caption, Glyph))
            Return Track(t)
        End Function
        Friend Function Track(t As ToolStripItem) As ToolStripItem
            t.Enabled = _enabled
            t.Visible = _visibility = BarItemVisibility.Always OrElse _visibility = BarItemVisibility.OnlyInRuntime
            t.ToolTipText = Hint
            AddHandler t.Click, Sub() PerformClick()
            Shown.Add(t)
            Return t
        End Function
    End Class

    Public Class BarShortcut
        Public Sub New()
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
        Public Shared ReadOnly Property Empty As New BarShortcut
    End Class

    Public Class BarButtonItem
        Inherits BarItem
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager : Me.Caption = caption
            If manager IsNot Nothing Then manager.Items.Add(Me)
        End Sub
        Public Property ButtonStyle As Integer
        Public Property Down As Boolean
        Public Property AllowAllUp As Boolean
        Public Property GroupIndex As Integer
        Public Property ActAsDropDown As Boolean
        Public Property DropDownControl As PopupMenu
    End Class

    Public Class BarStaticItem
        Inherits BarItem
        Public Property AutoSize As Integer
        Public Property TextAlignment As StringAlignment
        Public Property Width As Integer
    End Class

    ''' <summary>
    ''' In this stub, clicking does not toggle Checked, CheckedChanged is never raised and the tool
    ''' strip item shows no check mark. DevExpress toggles the item on click.
    ''' </summary>
    Public Class BarCheckItem
        Inherits BarItem
        Public Property Checked As Boolean
        Public Event CheckedChanged As ItemClickEventHandler
    End Class

    Public Class BarLinkContainerItem
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Sub AddItem(item As BarItem)
            ItemLinks.Add(item)
        End Sub
        Public Sub AddItems(items As BarItem())
            ItemLinks.AddRange(items)
        End Sub
        Public Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Friend Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim m As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem(Caption, Glyph), New ToolStripDropDownButton(Caption, Glyph))
            For Each l In ItemLinks
                If l.BeginGroup Then m.DropDownItems.Add(New ToolStripSeparator)
                m.DropDownItems.Add(l.Item.CreateToolStripItem(True))
            Next
            Return Track(m)
        End Function
    End Class

    Public Class BarSubItem
        Inherits BarLinkContainerItem
        ''' <summary>
        ''' Popup is never raised here, while DevExpress raises it each time the sub-menu opens.
        ''' </summary>
        Public Event Popup As EventHandler
    End Class

    Public Class BarListItem
        Inherits BarItem
        Public ReadOnly Property Strings As New Collections.Specialized.StringCollection
        Public Property DataIndex As Integer = -1
        Public Property ItemIndex As Integer = -1
        ''' <summary>
        ''' ShowChecks is ignored, so no entry of the list shows a check mark as it would in
        ''' DevExpress.
        ''' </summary>
        Public Property ShowChecks As Boolean
        Public Event ListItemClick As ListItemClickEventHandler
        Friend Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim m As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem(Caption, Glyph), New ToolStripDropDownButton(Caption, Glyph))
            For i = 0 To Strings.Count - 1
                Dim index = i
                Dim mi As New ToolStripMenuItem(Strings(i))
                AddHandler mi.Click, Sub()
                                         ItemIndex = index
                                         RaiseEvent ListItemClick(Me, New ListItemClickEventArgs(index))
                                     End Sub
                m.DropDownItems.Add(mi)
            Next
            Return Track(m)
        End Function
    End Class
    Public Class ListItemClickEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer)
            Me.Index = index
        End Sub
        Public ReadOnly Property Index As Integer
    End Class
    Public Delegate Sub ListItemClickEventHandler(sender As Object, e As ListItemClickEventArgs)

    Public Class BarEditItem
        Inherits BarItem
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Public Property EditValue As Object
        Public Property Width As Integer
        Public Event EditValueChanged As EventHandler
        ''' <summary>
        ''' An EditValue set after the editor is created does not reach it, so the editor keeps the
        ''' value it had when it was created. DevExpress updates the editor of every link.
        ''' </summary>
        Friend Overrides Function CreateToolStripItem(inMenu As Boolean) As ToolStripItem
            Dim editor As Control = If(Edit IsNot Nothing, Edit.CreateEditor(), New DevExpress.XtraEditors.TextEdit)
            Dim be = TryCast(editor, DevExpress.XtraEditors.BaseEdit)
            If be IsNot Nothing Then
                be.EditValue = EditValue
                AddHandler be.EditValueChanged, Sub()
                                                    EditValue = be.EditValue
                                                    RaiseEvent EditValueChanged(Me, EventArgs.Empty)
                                                End Sub
            End If
            If Width > 0 Then editor.Width = Width
            Return Track(New ToolStripControlHost(editor))
        End Function
    End Class

    Public Class BarItems
        Inherits Collection(Of BarItem)
        Public Sub AddRange(items As BarItem())
            For Each i In items : Add(i) : Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>A toolbar (a ToolStrip docked by the manager).</summary>
    Public Class Bar
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager)
            Me.Manager = manager
        End Sub
        Public Sub New(manager As BarManager, name As String)
            Me.Manager = manager : BarName = name : Text = name
        End Sub
        Public Property Manager As BarManager
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatLocation As Point
        ''' <summary>
        ''' Visible is copied into the strip only when the strip is created, so later changes do not
        ''' show or hide the bar as they do in DevExpress.
        ''' </summary>
        Public Property Visible As Boolean = True
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
        Public ReadOnly Property OptionsBar As New OptionsBar
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public Sub AddItem(item As BarItem)
            ItemLinks.Add(item)
        End Sub
        Public Sub AddItems(items As BarItem())
            ItemLinks.AddRange(items)
        End Sub
        Friend Function CreateStrip() As ToolStrip
            Dim t As New ToolStrip With {.Text = Text, .Visible = Visible}
            For Each l In ItemLinks
                If l.BeginGroup Then t.Items.Add(New ToolStripSeparator)
                t.Items.Add(l.Item.CreateToolStripItem(False))
            Next
            Return t
        End Function
    End Class

    Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
        Public Property DrawSizeGrip As Boolean
    End Class

    Public Class Bars
        Inherits Collection(Of Bar)
        Public Sub AddRange(bars As Bar())
            For Each b In bars : Add(b) : Next
        End Sub
    End Class

    Public Class BarDockControl
        Inherits Panel
        Public Property CausesValidation2 As Boolean
        Public Property Manager As BarManager
    End Class

    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    ''' <summary>Holds the bars and items of a form; on its form's Load it docks each bar as a ToolStrip.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As Control
        Public Event ItemClick As ItemClickEventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Bars As New Bars
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public Property Controller As BarAndDockingController
        Public Property DockManager As DevExpress.XtraBars.Docking.DockManager
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property ShowFullMenus As Boolean
        Public ReadOnly Property Categories As New List(Of Object)
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                Dim f = TryCast(value, Form)
                ' Bars appear only when Form is a Form whose Load fires after this point.
                ' DevExpress also shows bars on a user control or on a form that is already
                ' loaded.
                If f IsNot Nothing Then AddHandler f.Load, Sub() ShowBars()
            End Set
        End Property
        Friend Sub RaiseItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub
        Private Sub ShowBars()
            For Each b In Bars
                Dim strip = b.CreateStrip()
                ' Left and Right bars are docked at the top here, and DockRow and DockCol are
                ' ignored. DevExpress lays bars out vertically on their own side, in the given row
                ' and column.
                strip.Dock = If(b.DockStyle = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top)
                If b.StandaloneBarDockControl IsNot Nothing Then b.StandaloneBarDockControl.Controls.Add(strip) Else _form.Controls.Add(strip)
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
        Public Sub SetPopupContextMenu(control As Control, menu As PopupMenu)
            ' The menu is built once, at this call, so items added to the PopupMenu afterwards do
            ' not appear. DevExpress builds the menu each time it pops up.
            If control IsNot Nothing AndAlso menu IsNot Nothing Then control.ContextMenuStrip = menu.CreateMenu()
        End Sub
    End Class

    ''' <summary>A context menu of bar items (ContextMenuStrip).</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler
        Public Event BeforePopup As CancelEventHandler
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
        Public Sub New(manager As BarManager)
            Me.Manager = manager
        End Sub
        Public Property Manager As BarManager
        Public Property Name As String = ""
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Public Property LinksPersistInfo As New List(Of LinkPersistInfo)
        Public Property MenuCaption As String
        Public Property ShowCaption As Boolean
        Public Sub AddItem(item As BarItem)
            ItemLinks.Add(item)
        End Sub
        Public Sub AddItems(items As BarItem())
            ItemLinks.AddRange(items)
        End Sub
        Friend Function CreateMenu() As ContextMenuStrip
            Dim m As New ContextMenuStrip
            For Each l In ItemLinks
                If l.BeginGroup Then m.Items.Add(New ToolStripSeparator)
                m.Items.Add(l.Item.CreateToolStripItem(True))
            Next
            AddHandler m.Opening, Sub(s, e)
                                      Dim c As New CancelEventArgs
                                      RaiseEvent BeforePopup(Me, c)
                                      e.Cancel = c.Cancel
                                      If Not c.Cancel Then RaiseEvent Popup(Me, EventArgs.Empty)
                                  End Sub
            AddHandler m.Closed, Sub() RaiseEvent CloseUp(Me, EventArgs.Empty)
            Return m
        End Function
        Public Sub ShowPopup(screenPoint As Point)
            CreateMenu().Show(screenPoint)
        End Sub
        Public Sub ShowPopup(manager As BarManager, screenPoint As Point)
            ' The manager argument is ignored in this stub.
            ShowPopup(screenPoint)
        End Sub
        ''' <summary>
        ''' This does nothing here, so a menu shown by ShowPopup stays open, whereas DevExpress
        ''' closes it.
        ''' </summary>
        Public Sub HidePopup()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
