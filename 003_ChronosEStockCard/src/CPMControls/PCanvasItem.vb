Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Chronos.CPM.Controls

    ''' <summary>
    ''' What the canvas items (text box, line, picture) share: a bag of named string properties,
    ''' an appendable context menu, selection by mouse, moving by mouse on the canvas, the Delete key,
    ''' and dragging a copy from a tool box onto a canvas.
    ''' </summary>
    Public MustInherit Class PCanvasItem
        Inherits Control

        Private ReadOnly m_Properties As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private m_GrabPoint As Point
        Private m_MouseIsDown As Boolean
        Private m_Moved As Boolean

        ''' <summary>Raised when the user presses Delete on the item; the host removes it.</summary>
        Public Event ControlDeleted As EventHandler

        Protected Sub New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint _
                     Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
            AllowDrop = True
        End Sub

        ''' <summary>The canvas that holds the item, or Nothing in a tool box.</summary>
        Public ReadOnly Property Canvas As PCanvas
            Get
                Return TryCast(Parent, PCanvas)
            End Get
        End Property

        ''' <summary>True when the mode lets the user move and delete the item on a canvas.</summary>
        Protected MustOverride ReadOnly Property IsEditable As Boolean

        ''' <summary>Raises the item's change event (its name differs per item type).</summary>
        Protected MustOverride Sub OnChangesMade()

        ''' <summary>A new item of the same kind with the same look, for a drop from the tool box.</summary>
        Friend MustOverride Function CreateCopy() As PCanvasItem

        ''' <summary>The drag formats a copy is dragged under.</summary>
        Friend MustOverride Function DragFormats() As String()

#Region "Properties"
        ''' <summary>The stored value, or Nothing when the key was never set.</summary>
        Public Function GetStringProperty(ByVal key As Object) As String
            Dim value As String = Nothing
            If key IsNot Nothing AndAlso m_Properties.TryGetValue(KeyName(key), value) Then Return value
            Return Nothing
        End Function

        ''' <summary>Stores the value as text (Nothing removes the key) and reports a change.</summary>
        Public Sub SetStringProperty(ByVal key As Object, ByVal value As Object)
            If key Is Nothing Then Exit Sub
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                m_Properties.Remove(KeyName(key))
            Else
                m_Properties(KeyName(key)) = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
            End If
            OnChangesMade()
        End Sub

        ''' <summary>Key under which a property is stored; item types map their own key names.</summary>
        Protected Overridable Function KeyName(ByVal key As Object) As String
            Return key.ToString
        End Function

        ''' <summary>Where the mouse took hold of the item, inside it.</summary>
        Friend ReadOnly Property GrabPoint As Point
            Get
                Return m_GrabPoint
            End Get
        End Property

        Friend ReadOnly Property Properties As Dictionary(Of String, String)
            Get
                Return m_Properties
            End Get
        End Property
#End Region

        ''' <summary>Adds an entry at the end of the item's context menu.</summary>
        Public Sub AppendContextMenu(ByVal item As MenuItem)
            If ContextMenu Is Nothing Then ContextMenu = New ContextMenu()
            ContextMenu.MenuItems.Add(item)
        End Sub

#Region "Mouse and keys"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Canvas IsNot Nothing Then
                Canvas.Selected = Me
                Focus()
            End If
            m_GrabPoint = e.Location
            m_MouseIsDown = (e.Button = MouseButtons.Left)
            m_Moved = False
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If m_MouseIsDown AndAlso IsEditable Then
                Dim dx As Integer = e.X - m_GrabPoint.X
                Dim dy As Integer = e.Y - m_GrabPoint.Y
                If Canvas IsNot Nothing Then
                    ' On a canvas the item follows the mouse.
                    If dx <> 0 OrElse dy <> 0 Then
                        Location = New Point(Left + dx, Top + dy)
                        m_Moved = True
                    End If
                ElseIf Math.Abs(dx) > SystemInformation.DragSize.Width OrElse Math.Abs(dy) > SystemInformation.DragSize.Height Then
                    ' In a tool box a copy is dragged onto a canvas.
                    m_MouseIsDown = False
                    Dim data As New DataObject()
                    For Each format As String In DragFormats()
                        data.SetData(format, Me)
                    Next
                    DoDragDrop(data, DragDropEffects.Copy)
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            m_MouseIsDown = False
            If m_Moved AndAlso Canvas IsNot Nothing Then
                m_Moved = False
                Canvas.ItemMoved(Me)
            End If
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Delete AndAlso IsEditable AndAlso Canvas IsNot Nothing Then
                RaiseEvent ControlDeleted(Me, EventArgs.Empty)
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        ' A copy dropped onto an item lands on the item's canvas.
        Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
            If Canvas IsNot Nothing Then Canvas.ItemDragOver(e)
            MyBase.OnDragOver(e)
        End Sub

        Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
            If Canvas IsNot Nothing Then Canvas.ItemDragDrop(e)
            MyBase.OnDragDrop(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
            OnChangesMade()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If Canvas IsNot Nothing Then Canvas.Invalidate()
        End Sub

        Protected Overrides Sub OnMove(ByVal e As EventArgs)
            MyBase.OnMove(e)
            If Canvas IsNot Nothing Then Canvas.Invalidate()
        End Sub
#End Region

        ''' <summary>True while the item is the canvas's selection.</summary>
        Protected ReadOnly Property IsSelected As Boolean
            Get
                Return Canvas IsNot Nothing AndAlso Canvas.Selected Is Me
            End Get
        End Property

        ''' <summary>Copies what every item keeps: name, size, colours, font, text and properties.</summary>
        Protected Sub CopyBaseTo(ByVal target As PCanvasItem)
            target.Size = Size
            target.BackColor = BackColor
            target.ForeColor = ForeColor
            target.Font = Font
            target.Text = Text
            target.Cursor = Cursor
        End Sub

    End Class

End Namespace
