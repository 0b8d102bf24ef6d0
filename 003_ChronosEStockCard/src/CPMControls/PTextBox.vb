Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Chronos.CPM.Controls

    ''' <summary>
    ''' A text box on a canvas: a rack on the location map, a text field on a label. It shows its
    ''' text and keeps named properties; the user moves, selects and deletes it on the canvas.
    ''' </summary>
    Public Class PTextBox
        Inherits PCanvasItem

        ''' <summary>
        ''' Standard and Design: the user moves and deletes the box (in a tool box it is dragged as a
        ''' copy). Run: it only answers clicks. UnSelected: it only shows.
        ''' </summary>
        Public Enum Operation_Mode
            Standard
            Design
            Run
            UnSelected
        End Enum

        ''' <summary>The label designer's properties of a text field.</summary>
        Public Enum ptbTextProperties
            Name
            LineKind
            PrintItem
            FontType
            FontSize
            Transparency
            OverFlowLable
            AutoSizeHeight
            Orientation
        End Enum

        ' The label designer's editors, its save and its preview read one field under these keys.
        Public Const KEY_ITEMNAME As String = "ParamValue"
        Public Const KEY_KIND As String = "LabelType"
        Public Const KEY_FONTNAME As String = "LabelFont"
        Public Const KEY_FONTSIZE As String = "Font"
        Public Const KEY_CHARACTERS As String = "charlimit"
        Public Const KEY_ORIENTATION As String = "Orientation"
        Public Const KEY_MEMO As String = "StringValue"
        Public Const KEY_BIND_TEXT As String = "checkdigit"

        Private m_Mode As Operation_Mode = Operation_Mode.Standard
        Private m_TextAlign As HorizontalAlignment = HorizontalAlignment.Left
        Private m_MultiLine As Boolean

        ''' <summary>Raised when the text or a property of the box changes.</summary>
        Public Event ChangedMakeOnControl As EventHandler

        Public Sub New()
            MyBase.New()
            BackColor = SystemColors.Window
            Size = New Size(100, 23)
        End Sub

        Public Property mode As Operation_Mode
            Get
                Return m_Mode
            End Get
            Set(ByVal value As Operation_Mode)
                m_Mode = value
                Invalidate()
            End Set
        End Property

        Public Property TextAlign As HorizontalAlignment
            Get
                Return m_TextAlign
            End Get
            Set(ByVal value As HorizontalAlignment)
                m_TextAlign = value
                Invalidate()
            End Set
        End Property

        Public Property MultiLine As Boolean
            Get
                Return m_MultiLine
            End Get
            Set(ByVal value As Boolean)
                m_MultiLine = value
                Invalidate()
            End Set
        End Property

        Protected Overrides ReadOnly Property IsEditable As Boolean
            Get
                Return m_Mode = Operation_Mode.Standard OrElse m_Mode = Operation_Mode.Design
            End Get
        End Property

        Protected Overrides Sub OnChangesMade()
            RaiseEvent ChangedMakeOnControl(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function KeyName(ByVal key As Object) As String
            If TypeOf key Is ptbTextProperties Then
                Select Case CType(key, ptbTextProperties)
                    Case ptbTextProperties.PrintItem : Return KEY_ITEMNAME
                    Case ptbTextProperties.LineKind : Return KEY_KIND
                    Case ptbTextProperties.FontType : Return KEY_FONTNAME
                    Case ptbTextProperties.FontSize : Return KEY_FONTSIZE
                    Case ptbTextProperties.Transparency : Return KEY_CHARACTERS
                    Case ptbTextProperties.Orientation : Return KEY_ORIENTATION
                    Case ptbTextProperties.OverFlowLable : Return "OverFlowLabel"
                End Select
            ElseIf String.Equals(key.ToString, "ParamType", StringComparison.OrdinalIgnoreCase) Then
                ' The save reads the field's print item as ParamType (its strPrintItemType, which the
                ' printing engine looks the value up by; missing, it warns as the preview does).
                Return KEY_ITEMNAME
            End If
            Return MyBase.KeyName(key)
        End Function

        Friend Overrides Function CreateCopy() As PCanvasItem
            Dim copy As New PTextBox()
            CopyBaseTo(copy)
            copy.mode = m_Mode
            copy.TextAlign = m_TextAlign
            copy.MultiLine = m_MultiLine
            Return copy
        End Function

        Friend Overrides Function DragFormats() As String()
            Return New String() {GetType(PTextBox).FullName, "Rack"}
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim flags As TextFormatFlags = TextFormatFlags.NoPrefix
            Select Case m_TextAlign
                Case HorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                Case HorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
            End Select
            If m_MultiLine Then
                flags = flags Or TextFormatFlags.WordBreak
            Else
                flags = flags Or TextFormatFlags.SingleLine Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis
            End If
            Dim area As Rectangle = ClientRectangle
            area.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, Text, Font, area, ForeColor, flags)
            Dim border As Rectangle = ClientRectangle
            border.Width -= 1
            border.Height -= 1
            If IsSelected AndAlso m_Mode <> Operation_Mode.UnSelected Then
                Using pen As New Pen(SystemColors.Highlight, 2)
                    e.Graphics.DrawRectangle(pen, New Rectangle(1, 1, Width - 2, Height - 2))
                End Using
            Else
                e.Graphics.DrawRectangle(SystemPens.ControlDark, border)
            End If
        End Sub

    End Class

End Namespace
