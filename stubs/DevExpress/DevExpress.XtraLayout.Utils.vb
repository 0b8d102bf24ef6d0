' Plain stand-in for the DevExpress.XtraLayout.Utils namespace of the DevExpress WinForms suite.
Namespace DevExpress.XtraLayout.Utils
    Public Enum LayoutVisibility
        Always
        Never
        OnlyInCustomization
        OnlyInRuntime
    End Enum
    Public Enum LayoutType
        Horizontal
        Vertical
    End Enum
    Public Enum InsertType
        Left
        Right
        Top
        Bottom
    End Enum

    ''' <summary>Indents of a layout item (note the DevExpress order: left, right, top, bottom).</summary>
    Public Structure Padding
        Public Sub New(all As Integer)
            Left = all : Right = all : Top = all : Bottom = all
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Property All As Integer
            Get
                Return If(Left = Right AndAlso Right = Top AndAlso Top = Bottom, Left, -1)
            End Get
            Set(value As Integer)
                Left = value : Right = value : Top = value : Bottom = value
            End Set
        End Property
        Public ReadOnly Property Width As Integer
            Get
                Return Left + Right
            End Get
        End Property
        Public ReadOnly Property Height As Integer
            Get
                Return Top + Bottom
            End Get
        End Property
        Public Shared ReadOnly Property Empty As New Padding(0)
        Public Shared Operator =(a As Padding, b As Padding) As Boolean
            Return a.Left = b.Left AndAlso a.Right = b.Right AndAlso a.Top = b.Top AndAlso a.Bottom = b.Bottom
        End Operator
        Public Shared Operator <>(a As Padding, b As Padding) As Boolean
            Return Not a = b
        End Operator
    End Structure
End Namespace
