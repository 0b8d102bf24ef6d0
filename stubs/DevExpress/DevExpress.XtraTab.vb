' Plain stand-in for the DevExpress.XtraTab namespace of the DevExpress WinForms suite: a tab control
' over System.Windows.Forms.TabControl; hidden pages (PageVisible = False) leave the tab strip.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraTab
    Public Enum TabHeaderLocation
        Top
        Bottom
        Left
        Right
    End Enum
    Public Enum TabOrientation
        [Default]
        Horizontal
        Vertical
    End Enum
    <Flags>
    Public Enum TabButtons
        None = 0
        Prev = 1
        [Next] = 2
        Close = 4
        [Default] = 8
    End Enum
    Public Enum TabButtonShowMode
        [Default]
        Always
        WhenNeeded
        Never
    End Enum
    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InAllTabPageHeaders
        InTabControlHeader
        InAllTabPagesAndTabControlHeader
        InActiveTabPageAndTabControlHeader
        InActiveTabPageHeaderAndOnMouseHover
    End Enum
    Public Enum TabPageImagePosition
        None
        Near
        Far
        Center
    End Enum

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class XtraTabPage
        Inherits TabPage
        Private _visible As Boolean = True
        Public Sub New()
            UseVisualStyleBackColor = True
        End Sub
        Public Sub New(text As String)
            Me.New() : Me.Text = text
        End Sub
        Public ReadOnly Property Appearance As New PageAppearance
        Public Property PageEnabled As Boolean = True
        Public Property ShowCloseButton As DefaultBoolean
        ''' <summary>
        ''' In this stub Image, TabPageWidth, Tooltip, TooltipTitle, SuperTip and ShowCloseButton
        ''' are only stored and never read, while DevExpress uses them to draw the page's tab header
        ''' and its hints.
        ''' </summary>
        Public Property Image As Image
        Public Property TabPageWidth As Integer
        Public Property Tooltip As String
        Public Property TooltipTitle As String
        Public Property SuperTip As SuperToolTip
        Friend Owner As XtraTabControl
        Public Property PageVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property
        Public ReadOnly Property TabControl As XtraTabControl
            Get
                Return Owner
            End Get
        End Property
    End Class

    ''' <summary>All pages of an XtraTabControl, the hidden ones too.</summary>
    Public Class XtraTabPageCollection
        Implements IEnumerable
        Private ReadOnly _owner As XtraTabControl
        Friend ReadOnly All As New List(Of XtraTabPage)
        Public Sub New(owner As XtraTabControl)
            _owner = owner
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As XtraTabPage
            Get
                Return All(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return All.Count
            End Get
        End Property
        Public Function Add() As XtraTabPage
            Return Add("")
        End Function
        Public Function Add(text As String) As XtraTabPage
            Dim p As New XtraTabPage(text)
            Add(p)
            Return p
        End Function
        Public Sub Add(page As XtraTabPage)
            Insert(All.Count, page)
        End Sub
        Public Sub AddRange(pages As XtraTabPage())
            For Each p In pages : Add(p) : Next
        End Sub
        Public Sub Insert(index As Integer, page As XtraTabPage)
            If All.Contains(page) Then Return
            All.Insert(Math.Min(index, All.Count), page)
            page.Owner = _owner
            _owner.SyncPages()
        End Sub
        Public Sub Remove(page As XtraTabPage)
            If Not All.Remove(page) Then Return
            page.Owner = Nothing
            _owner.SyncPages()
        End Sub
        Public Sub RemoveAt(index As Integer)
            Remove(All(index))
        End Sub
        Public Sub Clear()
            For Each p In All.ToList() : Remove(p) : Next
        End Sub
        Public Function IndexOf(page As XtraTabPage) As Integer
            Return All.IndexOf(page)
        End Function
        Public Function Contains(page As XtraTabPage) As Boolean
            Return All.Contains(page)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All.ToList().GetEnumerator()
        End Function
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraTabPage
        Public ReadOnly Property PrevPage As XtraTabPage
    End Class
    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)
    Public Class TabPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(prevPage As XtraTabPage, page As XtraTabPage)
            Me.PrevPage = prevPage : Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraTabPage
        Public ReadOnly Property PrevPage As XtraTabPage
    End Class
    Public Delegate Sub TabPageChangingEventHandler(sender As Object, e As TabPageChangingEventArgs)

    ''' <summary>
    ''' DevExpress's XtraTabControl draws and lays out its own headers and does not derive from
    ''' System.Windows.Forms.TabControl, while this stub does, so header drawing, scrolling and page
    ''' switching come from the WinForms (or Mono) TabControl.
    ''' </summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize
        Private _prev As XtraTabPage
        Private _syncing As Boolean
        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event SelectedPageChanging As TabPageChangingEventHandler
        Public Event CloseButtonClick As EventHandler
        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
            Dim closeItem As New ToolStripMenuItem("Close")
            AddHandler closeItem.Click, Sub() PerformCloseButtonClick()
            _closeMenu.Items.Add(closeItem)
        End Sub
        Private ReadOnly _closeMenu As New ContextMenuStrip
        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        ''' <summary>The page close button: a right-click (menu "Close") or middle-click on a tab closes through CloseButtonClick.</summary>
        Private ReadOnly Property ShowsCloseButton As Boolean
            Get
                Return ClosePageButtonShowMode <> ClosePageButtonShowMode.Default OrElse (HeaderButtons And TabButtons.Close) <> 0
            End Get
        End Property
        Public Sub PerformCloseButtonClick()
            Dim p = SelectedTabPage
            RaiseEvent CloseButtonClick(Me, New DevExpress.XtraTab.ViewInfo.ClosePageButtonEventArgs(p, p))
        End Sub
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Not ShowsCloseButton Then Return
            For i = 0 To MyBase.TabPages.Count - 1
                If Not GetTabRect(i).Contains(e.Location) Then Continue For
                MyBase.SelectedIndex = i
                If e.Button = MouseButtons.Middle Then PerformCloseButtonClick()
                If e.Button = MouseButtons.Right Then _closeMenu.Show(Me, e.Location)
            Next
        End Sub
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        ''' <summary>
        ''' In this stub the Appearance, AppearancePage and page Appearance objects are kept but
        ''' never applied when painting, while DevExpress draws the headers and page clients with
        ''' them.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearancePage As New PageAppearance
        ''' <summary>
        ''' In this stub HeaderLocation, HeaderOrientation, HeaderButtonsShowMode,
        ''' PageImagePosition, ShowTabHeader and the border, paint, image and transition settings
        ''' below are only stored and change nothing on screen, while in DevExpress they place, show
        ''' and draw the tab headers; only HeaderButtons and ClosePageButtonShowMode are read here,
        ''' by ShowsCloseButton.
        ''' </summary>
        Public Property HeaderLocation As TabHeaderLocation
        Public Property HeaderOrientation As TabOrientation
        Public Property HeaderButtons As TabButtons
        Public Property HeaderButtonsShowMode As TabButtonShowMode
        Public Property ClosePageButtonShowMode As ClosePageButtonShowMode
        Public Property PageImagePosition As TabPageImagePosition
        Public Property ShowTabHeader As DefaultBoolean
        Public Property ShowHeaderFocus As DefaultBoolean
        Public Property MultiLine2 As DefaultBoolean
        Public Property BorderStyle As Integer
        Public Property PaintStyleName As String
        Public Property BorderStylePage As Integer
        Public Property TabPageWidth As Integer
        Public Property Images As Object
        Public Property Transition As Object
        ''' <summary>Shows exactly the visible pages, in order, keeping the selected one.</summary>
        Friend Sub SyncPages()
            If _syncing Then Return
            _syncing = True
            Try
                Dim sel = SelectedTabPage
                Dim want = TabPages.All.Where(Function(p) p.PageVisible).ToList()
                Dim have = MyBase.TabPages.Cast(Of TabPage).ToList()
                If Not want.SequenceEqual(have.Cast(Of XtraTabPage)()) Then
                    For Each p In have.Where(Function(x) Not want.Contains(DirectCast(x, XtraTabPage)))
                        ' Mono's TabControl fails when the window's active control leaves with the page
                        ' (it re-enters the tab control while it has no page): the tab control takes it first.
                        Dim host = TryCast(GetContainerControl(), ContainerControl)
                        If host IsNot Nothing AndAlso host.ActiveControl IsNot Nothing AndAlso p.Contains(host.ActiveControl) Then host.ActiveControl = Me
                        MyBase.TabPages.Remove(p)
                    Next
                    For i = 0 To want.Count - 1
                        Dim idx = MyBase.TabPages.IndexOf(want(i))
                        If idx <> i Then
                            If idx >= 0 Then MyBase.TabPages.Remove(want(i))
                            MyBase.TabPages.Insert(i, want(i))
                        End If
                    Next
                End If
                If sel IsNot Nothing AndAlso want.Contains(sel) Then MyBase.SelectedTab = sel
            Finally
                _syncing = False
            End Try
            CheckSelectionChanged()
        End Sub
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(MyBase.SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                ' Mono's TabControl tells of a new selection only once its window exists.
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then MyBase.SelectedTab = value : CheckSelectionChanged()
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
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not TabPages.Contains(p) AndAlso Not _syncing Then
                TabPages.All.Add(p) : p.Owner = Me
            End If
        End Sub
        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If _syncing OrElse e.Cancel Then Return
            Dim p = TryCast(e.TabPage, XtraTabPage)
            If p IsNot Nothing AndAlso Not p.PageEnabled Then e.Cancel = True : Return
            Dim ce As New TabPageChangingEventArgs(_prev, p)
            RaiseEvent SelectedPageChanging(Me, ce)
            e.Cancel = ce.Cancel
        End Sub
        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckSelectionChanged()
        End Sub
        Private Sub CheckSelectionChanged()
            If _syncing Then Return
            Dim cur = SelectedTabPage
            If cur Is _prev Then Return
            Dim old = _prev
            _prev = cur
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(old, cur))
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Function MakePageVisible(page As XtraTabPage) As Boolean
            page.PageVisible = True
            Return True
        End Function
    End Class
End Namespace
