Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Global.Chronos.CPM.Controls

    ''' <summary>
    ''' An arrow line on a canvas, such as the arrow that points at a rack on the location map.
    ''' It is drawn across the control from Origin, with an arrow head at the end it points to.
    ''' </summary>
    Public Class PLine
        Inherits PCanvasItem

        ''' <summary>Parallel: the line runs across the control; Vertical: it runs down.</summary>
        Public Enum Operation_Mode
            Parallel
            Vertical
        End Enum

        Private m_Mode As Operation_Mode = Operation_Mode.Parallel
        Private m_Pen As Pen = New Pen(Color.Black, 3)
        Private m_ArrowPointToRight As Boolean = True
        Private m_ShowArrowAnchor As Boolean = True
        Private m_Origin As Point = Point.Empty

        ''' <summary>Raised when the line's look changes.</summary>
        Public Event ChangesMakeOnControl As EventHandler

        Public Sub New()
            MyBase.New()
            BackColor = Color.Transparent
            Size = New Size(50, 16)
        End Sub

        Public Property mode As Operation_Mode
            Get
                Return m_Mode
            End Get
            Set(ByVal value As Operation_Mode)
                m_Mode = value
                Changed()
            End Set
        End Property

        Public Property PenStyle As Pen
            Get
                Return m_Pen
            End Get
            Set(ByVal value As Pen)
                If value IsNot Nothing Then m_Pen = value
                Changed()
            End Set
        End Property

        ''' <summary>True: the head is at the right (bottom) end; False: at the left (top) end.</summary>
        Public Property ArrowPointToRight As Boolean
            Get
                Return m_ArrowPointToRight
            End Get
            Set(ByVal value As Boolean)
                m_ArrowPointToRight = value
                Changed()
            End Set
        End Property

        Public Property ShowArrowAnchor As Boolean
            Get
                Return m_ShowArrowAnchor
            End Get
            Set(ByVal value As Boolean)
                m_ShowArrowAnchor = value
                Changed()
            End Set
        End Property

        ''' <summary>Where the line starts inside the control; empty means the middle of its edge.</summary>
        Public Property Origin As Point
            Get
                Return m_Origin
            End Get
            Set(ByVal value As Point)
                m_Origin = value
                Changed()
            End Set
        End Property

        Private Sub Changed()
            Invalidate()
            OnChangesMade()
        End Sub

        Protected Overrides ReadOnly Property IsEditable As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub OnChangesMade()
            RaiseEvent ChangesMakeOnControl(Me, EventArgs.Empty)
        End Sub

        Friend Overrides Function CreateCopy() As PCanvasItem
            Dim copy As New PLine()
            CopyBaseTo(copy)
            copy.mode = m_Mode
            copy.PenStyle = CType(m_Pen.Clone, Pen)
            copy.ArrowPointToRight = m_ArrowPointToRight
            copy.ShowArrowAnchor = m_ShowArrowAnchor
            copy.Origin = m_Origin
            Return copy
        End Function

        Friend Overrides Function DragFormats() As String()
            Return New String() {GetType(PLine).FullName}
        End Function

        ''' <summary>The two end points of the line, start first, head last.</summary>
        Private Function EndPoints() As Point()
            Dim a, b As Point
            If m_Mode = Operation_Mode.Parallel Then
                Dim y As Integer = If(m_Origin.IsEmpty, Height \ 2, m_Origin.Y)
                a = New Point(If(m_Origin.IsEmpty, 0, m_Origin.X), y)
                b = New Point(Width - 1, y)
            Else
                Dim x As Integer = If(m_Origin.IsEmpty, Width \ 2, m_Origin.X)
                a = New Point(x, If(m_Origin.IsEmpty, 0, m_Origin.Y))
                b = New Point(x, Height - 1)
            End If
            If m_ArrowPointToRight Then Return New Point() {a, b}
            Return New Point() {b, a}
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim p As Point() = EndPoints()
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Using pen As Pen = CType(m_Pen.Clone, Pen)
                If IsSelected Then pen.Color = SystemColors.Highlight
                If m_ShowArrowAnchor Then pen.CustomEndCap = New AdjustableArrowCap(3, 3)
                e.Graphics.DrawLine(pen, p(0), p(1))
            End Using
        End Sub

    End Class

End Namespace
