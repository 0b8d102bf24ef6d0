' Plain stand-in for the DevExpress.XtraWizard namespace of the DevExpress WinForms suite: a wizard that
' shows one page at a time with a title, and Back / Next / Finish / Cancel buttons.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraWizard
    ''' <summary>
    ''' Hosts the wizard pages as child panels and shows only the selected one, filling the area
    ''' between a bold title label and a right-to-left button bar. Every page change goes through
    ''' MoveTo: SelectedPageChanging can cancel it or redirect it through its writable Page, then
    ''' the page is shown, its PageInit is raised, and SelectedPageChanged follows. Next raises
    ''' NextClick and then validates the page, where a forward pass also raises PageCommit; it then
    ''' either moves on or, on the last or completion page, raises FinishClick and closes the form.
    ''' </summary>
    Public Enum Direction
        Forward
        Backward
    End Enum
    Public Enum WizardStyle
        Wizard97
        WizardAero
    End Enum

    Public Class BaseWizardPage
        Inherits Panel
        Public Property DescriptionText As String = ""
        Public Property AllowNext As Boolean = True
        Public Property AllowBack As Boolean = True
        Public Property AllowCancel As Boolean = True
        Public Property AllowFinish As Boolean = True
        Public Event PageValidating As WizardPageValidatingEventHandler
        Public Event PageCommit As EventHandler
        Public Event PageInit As EventHandler
        Friend Function Validate(direction As Direction) As Boolean
            Dim e As New WizardPageValidatingEventArgs(direction)
            RaiseEvent PageValidating(Me, e)
            If e.Valid AndAlso direction = Direction.Forward Then RaiseEvent PageCommit(Me, EventArgs.Empty)
            Return e.Valid
        End Function
        Friend Sub Init()
            RaiseEvent PageInit(Me, EventArgs.Empty)
        End Sub
        Public ReadOnly Property Owner As WizardControl
            Get
                Return TryCast(Parent, WizardControl)
            End Get
        End Property
    End Class
    Public Class WizardPage
        Inherits BaseWizardPage
    End Class
    Public Class WelcomeWizardPage
        Inherits BaseWizardPage
        ''' <summary>
        ''' IntroductionText and ProceedText are only stored and never shown on the page, whereas
        ''' DevExpress draws them on a welcome page.
        ''' </summary>
        Public Property IntroductionText As String = ""
        Public Property ProceedText As String = ""
    End Class
    Public Class CompletionWizardPage
        Inherits BaseWizardPage
        Public Property FinishText As String = ""
        Public Property ProceedText As String = ""
    End Class

    Public Class WizardPageValidatingEventArgs
        Inherits EventArgs
        Public Sub New(direction As Direction)
            Me.Direction = direction
        End Sub
        Public ReadOnly Property Direction As Direction
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Property ErrorIconType As Integer
    End Class
    Public Delegate Sub WizardPageValidatingEventHandler(sender As Object, e As WizardPageValidatingEventArgs)
    Public Class WizardPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevPage As BaseWizardPage, page As BaseWizardPage, direction As Direction)
            Me.PrevPage = prevPage : Me.Page = page : Me.Direction = direction
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class
    Public Delegate Sub WizardPageChangedEventHandler(sender As Object, e As WizardPageChangedEventArgs)
    Public Class WizardPageChangingEventArgs
        Inherits WizardPageChangedEventArgs
        Public Sub New(prevPage As BaseWizardPage, page As BaseWizardPage, direction As Direction)
            MyBase.New(prevPage, page, direction)
            Me.Page = page
        End Sub
        Public Property Cancel As Boolean
        Public Shadows Property Page As BaseWizardPage
    End Class
    Public Delegate Sub WizardPageChangingEventHandler(sender As Object, e As WizardPageChangingEventArgs)
    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(page As BaseWizardPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub WizardCommandButtonClickEventHandler(sender As Object, e As WizardCommandButtonClickEventArgs)

    Public Class WizardPageCollection
        Inherits Collection(Of BaseWizardPage)
        Private ReadOnly _owner As WizardControl
        Public Sub New(owner As WizardControl)
            _owner = owner
        End Sub
        Public Sub AddRange(pages As BaseWizardPage())
            For Each p In pages : Add(p) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseWizardPage)
            MyBase.InsertItem(index, item)
            If item.Parent IsNot _owner Then _owner.Controls.Add(item)
            _owner.ShowSelected()
        End Sub
    End Class

    Public Class WizardControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly _title As New Label With {.Dock = DockStyle.Top, .Height = 44, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold), .Padding = New Padding(8, 4, 8, 4), .BackColor = SystemColors.Window}
        Private ReadOnly _buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Private ReadOnly _cancel As New Button With {.Text = "Cancel", .Width = 80}
        Private ReadOnly _next As New Button With {.Text = "Next >", .Width = 80}
        Private ReadOnly _back As New Button With {.Text = "< Back", .Width = 80}
        Private _selected As BaseWizardPage
        Public Event SelectedPageChanging As WizardPageChangingEventHandler
        Public Event SelectedPageChanged As WizardPageChangedEventHandler
        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler
        Public Event FinishClick As CancelEventHandler
        Public Event CancelClick As CancelEventHandler
        Public Event HelpClick As WizardButtonClickEventHandler
        Public Sub New()
            Pages = New WizardPageCollection(Me)
            Dock = DockStyle.Fill
            _buttons.Controls.AddRange(New Control() {_cancel, _next, _back})
            Controls.Add(_title)
            Controls.Add(_buttons)
            AddHandler _next.Click, Sub() GoNext()
            AddHandler _back.Click, Sub() GoBack()
            AddHandler _cancel.Click, Sub() DoCancel()
        End Sub
        Public ReadOnly Property Pages As WizardPageCollection
        Public Property ImageWidth As Integer
        Public Property Image As Image
        Public Property HeaderImage As Image
        ''' <summary>
        ''' WizardStyle, Image, HeaderImage and ImageWidth are only stored and never drawn, so every
        ''' page looks the same here, whereas DevExpress changes the frame and images with them.
        ''' </summary>
        Public Property WizardStyle As WizardStyle
        Public Property NextText As String = "Next >"
        Public Property PreviousText As String = "< Back"
        Public Property FinishText As String = "Finish"
        Public Property CancelText As String = "Cancel"
        Public Property HelpText As String = "Help"
        ''' <summary>
        ''' ShowHelpButton and HelpText have no effect here: no Help button is created and HelpClick
        ''' is never raised, unlike DevExpress, which shows a Help button when ShowHelpButton is
        ''' True.
        ''' </summary>
        Public Property ShowHelpButton As Boolean
        Public Property UseCancelButton As Boolean = True
        Public Property UseAcceptButton As Boolean = True
        Public Property SelectedPage As BaseWizardPage
            Get
                If _selected Is Nothing AndAlso Pages.Count > 0 Then Return Pages(0)
                Return _selected
            End Get
            Set(value As BaseWizardPage)
                MoveTo(value, If(Pages.IndexOf(value) >= SelectedPageIndex, Direction.Forward, Direction.Backward))
            End Set
        End Property
        Public Property SelectedPageIndex As Integer
            Get
                Return Pages.IndexOf(SelectedPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Pages.Count Then SelectedPage = Pages(value)
            End Set
        End Property
        Private Function MoveTo(page As BaseWizardPage, dir As Direction) As Boolean
            Dim old = SelectedPage
            If page Is Nothing OrElse page Is old Then Return False
            Dim ce As New WizardPageChangingEventArgs(old, page, dir)
            RaiseEvent SelectedPageChanging(Me, ce)
            If ce.Cancel Then Return False
            _selected = If(ce.Page, page)
            ShowSelected()
            _selected.Init()
            RaiseEvent SelectedPageChanged(Me, New WizardPageChangedEventArgs(old, _selected, dir))
            Return True
        End Function
        Friend Sub ShowSelected()
            Dim sel = SelectedPage
            For Each p In Pages
                p.Visible = p Is sel
                If p Is sel Then p.Dock = DockStyle.Fill : p.BringToFront()
            Next
            If sel Is Nothing Then Return
            _title.Text = sel.Text & If(sel.DescriptionText <> "", Environment.NewLine & sel.DescriptionText, "")
            Dim last = Pages.IndexOf(sel) = Pages.Count - 1 OrElse TypeOf sel Is CompletionWizardPage
            _next.Text = If(last, FinishText, NextText)
            _back.Text = PreviousText : _cancel.Text = CancelText
            _back.Enabled = Pages.IndexOf(sel) > 0 AndAlso sel.AllowBack
            _next.Enabled = If(last, sel.AllowFinish, sel.AllowNext)
            _cancel.Enabled = sel.AllowCancel
        End Sub
        Private ReadOnly Property OnLastPage As Boolean
            Get
                Return SelectedPageIndex = Pages.Count - 1 OrElse TypeOf SelectedPage Is CompletionWizardPage
            End Get
        End Property
        ''' <summary>Next: NextClick (may handle it), page validation, then the next page; on the last page FinishClick, then the form closes.</summary>
        Public Sub GoNext()
            Dim page = SelectedPage
            If page Is Nothing Then Return
            Dim e As New WizardCommandButtonClickEventArgs(page)
            RaiseEvent NextClick(Me, e)
            If e.Handled OrElse Not page.Validate(Direction.Forward) Then Return
            If OnLastPage Then
                Dim f As New CancelEventArgs
                RaiseEvent FinishClick(Me, f)
                If Not f.Cancel Then CloseForm(DialogResult.OK)
                Return
            End If
            MoveTo(Pages(SelectedPageIndex + 1), Direction.Forward)
        End Sub
        Public Sub GoBack()
            Dim page = SelectedPage
            If page Is Nothing OrElse SelectedPageIndex <= 0 Then Return
            Dim e As New WizardCommandButtonClickEventArgs(page)
            RaiseEvent PrevClick(Me, e)
            If e.Handled Then Return
            MoveTo(Pages(SelectedPageIndex - 1), Direction.Backward)
        End Sub
        Private Sub DoCancel()
            Dim c As New CancelEventArgs
            RaiseEvent CancelClick(Me, c)
            If Not c.Cancel Then CloseForm(DialogResult.Cancel)
        End Sub
        Private Sub CloseForm(result As DialogResult)
            Dim f = FindForm()
            If f Is Nothing Then Return
            If f.Modal Then f.DialogResult = result Else f.Close()
        End Sub
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is BaseWizardPage Then e.Control.Visible = e.Control Is SelectedPage
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub
    End Class
    Public Class WizardButtonClickEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub WizardButtonClickEventHandler(sender As Object, e As WizardButtonClickEventArgs)
End Namespace
