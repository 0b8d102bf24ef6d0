' Plain stand-in for the DevExpress.XtraBars.Docking namespace of the DevExpress WinForms suite:
' a dock manager puts its root panels on its form, docked to their side; a dock panel shows its
' caption over its control container. No floating, tabbing, auto-hide or saved layouts.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel

Namespace DevExpress.XtraBars.Docking
    ''' <summary>
    ''' Float only undocks the panel where it is in this stub; DevExpress moves a floating panel
    ''' into its own floating window.
    ''' </summary>
    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum
    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    ''' <summary>
    ''' Only ShowCloseButton has any effect in this stub. The Allow flags and the other flags
    ''' restrict nothing, whereas DevExpress uses them to limit how the user may dock, float or hide
    ''' the panel.
    ''' </summary>
    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property AllowFloating As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowDockLeft As Boolean = True
        Public Property AllowDockRight As Boolean = True
        Public Property AllowDockTop As Boolean = True
        Public Property AllowDockBottom As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
        Public Property AllowDockAsTabbedDocument As Boolean
        Public Property ResizeDirection As Integer
    End Class

    Public Class DockPanelEventArgs
        Inherits EventArgs
        Public Sub New(panel As DockPanel)
            Me.Panel = panel
        End Sub
        Public ReadOnly Property Panel As DockPanel
    End Class
    Public Delegate Sub DockPanelEventHandler(sender As Object, e As DockPanelEventArgs)
    Public Class DockPanelCancelEventArgs
        Inherits DockPanelEventArgs
        Public Sub New(panel As DockPanel)
            MyBase.New(panel)
        End Sub
        Public Property Cancel As Boolean
    End Class
    Public Delegate Sub DockPanelCancelEventHandler(sender As Object, e As DockPanelCancelEventArgs)

    Public Class ControlContainer
        Inherits Panel
        Public Sub New()
            Dock = System.Windows.Forms.DockStyle.Fill
        End Sub
        Public ReadOnly Property Panel As DockPanel
            Get
                Return TryCast(Parent, DockPanel)
            End Get
        End Property
    End Class

    Public Class AutoHideContainer
        Inherits Panel
    End Class

    ''' <summary>A panel with a caption bar (and close button when allowed) over its ControlContainer.</summary>
    Public Class DockPanel
        Inherits Panel
        Private ReadOnly _caption As New Label With {.Dock = System.Windows.Forms.DockStyle.Top, .Height = 20, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
        Private ReadOnly _close As New Button With {.Text = "X", .Dock = System.Windows.Forms.DockStyle.Right, .Width = 20, .FlatStyle = FlatStyle.Flat, .TabStop = False}
        Private _dock As DockingStyle = DockingStyle.Float
        Private _visibility As DockVisibility = DockVisibility.Visible
        Public Sub New()
            _caption.Controls.Add(_close)
            Controls.Add(_caption)
            AddHandler _close.Click, Sub() Close()
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(_caption)
        End Sub
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property Options As New DockPanelOptions
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel(Me)
        Public Property ID As Guid
        Public Property DockManager As DockManager
        Public Property OriginalSize As Size
        Public Property FloatSize As Size
        Public Property FloatLocation As Point
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Property TabText As String
        Public Property Hint As String
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public ReadOnly Property ControlContainer As ControlContainer
            Get
                Return Controls.OfType(Of ControlContainer).FirstOrDefault()
            End Get
        End Property
        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                Select Case value
                    Case DockingStyle.Left : MyBase.Dock = System.Windows.Forms.DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = System.Windows.Forms.DockStyle.Right
                    Case DockingStyle.Top : MyBase.Dock = System.Windows.Forms.DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = System.Windows.Forms.DockStyle.Bottom
                    Case DockingStyle.Fill : MyBase.Dock = System.Windows.Forms.DockStyle.Fill
                    Case Else : MyBase.Dock = System.Windows.Forms.DockStyle.None
                End Select
            End Set
        End Property
        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                _visibility = value
                ' In this stub, AutoHide leaves the panel shown and docked in place, unlike
                ' DevExpress, which collapses it to a tab on the form edge.
                Visible = value <> DockVisibility.Hidden
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                If _caption IsNot Nothing Then _caption.Text = value
            End Set
        End Property
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then e.Control.Dock = System.Windows.Forms.DockStyle.Fill : e.Control.BringToFront()
        End Sub
        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            If _close IsNot Nothing Then _close.Visible = Options.ShowCloseButton : _caption.Height = _caption.Font.Height + 6
            MyBase.OnLayout(levent)
        End Sub
        ''' <summary>Hides the panel (ClosingPanel may refuse; ClosedPanel follows).</summary>
        Public Sub Close()
            Dim e As New DockPanelCancelEventArgs(Me)
            If DockManager IsNot Nothing Then DockManager.RaiseClosing(e)
            If e.Cancel Then Return
            ' The closed panel stays in RootPanels and is never added to HiddenPanels here,
            ' whereas DevExpress moves closed panels into HiddenPanels.
            Visibility = DockVisibility.Hidden
            If DockManager IsNot Nothing Then DockManager.RaiseClosed(New DockPanelEventArgs(Me))
        End Sub
        Public Sub Show()
            Visibility = DockVisibility.Visible
        End Sub
        Public Sub HideImmediately()
            Visibility = DockVisibility.Hidden
        End Sub
        ''' <summary>
        ''' Both sliding methods do nothing here; in DevExpress they slide an auto-hidden panel out
        ''' of its edge or back into it.
        ''' </summary>
        Public Sub HideSliding()
        End Sub
        Public Sub ShowSliding()
        End Sub
        Public Sub Restore()
            Visibility = DockVisibility.Visible
        End Sub
        Public Sub DockTo(style As DockingStyle)
            Dock = style
        End Sub
    End Class

    Public Class DockPanelCollection
        Inherits Collection(Of DockPanel)
        Private ReadOnly _manager As DockManager
        Public Sub New(manager As DockManager)
            _manager = manager
        End Sub
        Public Sub AddRange(panels As DockPanel())
            For Each p In panels : Add(p) : Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As DockPanel
            Get
                Return Me.FirstOrDefault(Function(p) p.Name = name)
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As DockPanel)
            MyBase.InsertItem(index, item)
            If _manager IsNot Nothing Then _manager.Attach(item)
        End Sub
    End Class

    ''' <summary>Puts its root panels on Form, docked; raises Load with the form's Load.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Private _form As ContainerControl
        Public Event Load As EventHandler
        Public Event ClosingPanel As DockPanelCancelEventHandler
        Public Event ClosedPanel As DockPanelEventHandler
        Public Event ActivePanelChanged As EventHandler
        Public Sub New()
            RootPanels = New DockPanelCollection(Me)
        End Sub
        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub
        Public ReadOnly Property RootPanels As DockPanelCollection
        Public ReadOnly Property HiddenPanels As New DockPanelCollection(Nothing)
        Public ReadOnly Property Panels As List(Of DockPanel)
            Get
                Return RootPanels.Concat(HiddenPanels).ToList()
            End Get
        End Property
        Public ReadOnly Property AutoHideContainers As New List(Of AutoHideContainer)
        Public ReadOnly Property TopZIndexControls As New Collections.Specialized.StringCollection
        Public Property Controller As BarAndDockingController
        Public Property MenuManager As Object
        Public Property DockingOptions As New DockingOptions
        ''' <summary>
        ''' Setting ActivePanel here neither activates the panel nor raises ActivePanelChanged, as
        ''' it does in DevExpress.
        ''' </summary>
        Public Property ActivePanel As DockPanel
        Public Property Images As Object
        Public Property Form As ContainerControl
            Get
                Return _form
            End Get
            Set(value As ContainerControl)
                _form = value
                If value Is Nothing Then Return
                For Each p In RootPanels : Attach(p) : Next
                Dim f = TryCast(value, Form)
                If f IsNot Nothing Then AddHandler f.Load, Sub()
                                                               For Each p In RootPanels : PlaceOnForm(p) : Next
                                                               RaiseEvent Load(Me, EventArgs.Empty)
                                                           End Sub
            End Set
        End Property
        Friend Sub Attach(p As DockPanel)
            p.DockManager = Me
            If _form IsNot Nothing AndAlso TypeOf _form IsNot Form Then PlaceOnForm(p)
        End Sub
        ''' <summary>A root panel the form's own code did not add goes onto the form, docked before the other controls.</summary>
        Private Sub PlaceOnForm(p As DockPanel)
            If _form Is Nothing OrElse p.Parent IsNot Nothing Then Return
            _form.Controls.Add(p)
            p.SendToBack()
        End Sub
        Friend Sub RaiseClosing(e As DockPanelCancelEventArgs)
            RaiseEvent ClosingPanel(Me, e)
        End Sub
        Friend Sub RaiseClosed(e As DockPanelEventArgs)
            RaiseEvent ClosedPanel(Me, e)
        End Sub
        Public Function AddPanel(style As DockingStyle) As DockPanel
            Dim p As New DockPanel With {.Dock = style}
            p.Controls.Add(New ControlContainer)
            RootPanels.Add(p)
            PlaceOnForm(p)
            Return p
        End Function
        Public Sub RemovePanel(p As DockPanel)
            RootPanels.Remove(p)
            If p.Parent IsNot Nothing Then p.Parent.Controls.Remove(p)
        End Sub
        ''' <summary>Panel layouts are not kept: saving writes nothing, restoring keeps the designed panels.</summary>
        Public Sub SaveLayoutToXml(path As String)
        End Sub
        Public Sub RestoreLayoutFromXml(path As String)
        End Sub
        Public Sub SaveLayoutToStream(stream As IO.Stream)
        End Sub
        Public Sub RestoreLayoutFromStream(stream As IO.Stream)
        End Sub
        Public Sub SaveLayoutToRegistry(path As String)
        End Sub
        Public Sub RestoreLayoutFromRegistry(path As String)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
    End Class

    ''' <summary>
    ''' The stub never reads these settings, while DevExpress applies them to every panel of the
    ''' manager.
    ''' </summary>
    Public Class DockingOptions
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property HideImmediatelyOnAutoHide As Boolean
        Public Property FloatOnDblClick As Boolean = True
    End Class
End Namespace
