' Shows one image on a canvas and keeps how it fills the box. SetPicture, ClearPicture and
' StrecthPicture store their value, repaint and raise ChangesMakeOnControl through OnChangesMade.
' OnPaint places the image by the stored size mode, then draws a border that marks selection.
' CreateCopy copies the base state, the mode, the same Image object and the size mode. The box can
' be edited only in Design mode.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.Chronos.CPM.Controls

    ''' <summary>A picture on a canvas, such as the image on a label.</summary>
    Public Class PPictureBox
        Inherits PCanvasItem

        ''' <summary>Design: the user moves and deletes it (in a tool box it is dragged as a copy). Run: it only shows.</summary>
        Public Enum Operation_Mode
            Design
            Run
        End Enum

        ''' <summary>The print item the picture stands for (the label designer's key).</summary>
        Public Const KEY_ITEMNAME As String = PTextBox.KEY_ITEMNAME

        ''' <summary>
        ''' Design is the default, so a new box is editable until its mode is set to Run.
        ''' </summary>
        Private m_Mode As Operation_Mode = Operation_Mode.Design
        ''' <summary>
        ''' Nothing until SetPicture is called. While it is Nothing, OnPaint draws only the border.
        ''' </summary>
        Private m_Picture As Image
        Private m_SizeMode As PictureBoxSizeMode = PictureBoxSizeMode.Normal

        ''' <summary>Raised when the picture or a property changes.</summary>
        Public Event ChangesMakeOnControl As EventHandler

        Public Sub New()
            MyBase.New()
            BackColor = SystemColors.Window
            Size = New Size(100, 80)
        End Sub

        ''' <summary>
        ''' The setter only repaints. It does not raise ChangesMakeOnControl, unlike the picture and
        ''' size-mode methods.
        ''' </summary>
        Public Property mode As Operation_Mode
            Get
                Return m_Mode
            End Get
            Set(ByVal value As Operation_Mode)
                m_Mode = value
                Invalidate()
            End Set
        End Property

        Public Function GetCurrentPicture() As Image
            Return m_Picture
        End Function

        Public Sub SetPicture(ByVal picture As Image)
            m_Picture = picture
            Invalidate()
            OnChangesMade()
        End Sub

        Public Sub ClearPicture()
            m_Picture = Nothing
            Invalidate()
            OnChangesMade()
        End Sub

        ''' <summary>How the picture fills the box.</summary>
        Public Sub StrecthPicture(ByVal sizeMode As PictureBoxSizeMode)
            m_SizeMode = sizeMode
            ' The box is resized only if a picture is already set when this is called. For
            ' example, a 200x150 picture makes the box 200x150. Setting a picture later does not
            ' resize the box. In OnPaint, AutoSize falls to Case Else.
            If sizeMode = PictureBoxSizeMode.AutoSize AndAlso m_Picture IsNot Nothing Then Size = m_Picture.Size
            Invalidate()
            OnChangesMade()
        End Sub

        Friend ReadOnly Property SizeMode As PictureBoxSizeMode
            Get
                Return m_SizeMode
            End Get
        End Property

        Protected Overrides ReadOnly Property IsEditable As Boolean
            Get
                ' Run, or any other value, makes the box read-only on the canvas.
                Return m_Mode = Operation_Mode.Design
            End Get
        End Property

        Protected Overrides Sub OnChangesMade()
            RaiseEvent ChangesMakeOnControl(Me, EventArgs.Empty)
        End Sub

        Friend Overrides Function CreateCopy() As PCanvasItem
            Dim copy As New PPictureBox()
            CopyBaseTo(copy)
            copy.mode = m_Mode
            ' The copy gets the same Image object, not a clone, so both boxes show one image.
            If m_Picture IsNot Nothing Then copy.SetPicture(m_Picture)
            ' This runs after the picture is set, so that AutoSize can resize the copy to that
            ' picture.
            copy.StrecthPicture(m_SizeMode)
            Return copy
        End Function

        Friend Overrides Function DragFormats() As String()
            Return New String() {GetType(PPictureBox).FullName}
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_Picture IsNot Nothing Then
                Select Case m_SizeMode
                    Case PictureBoxSizeMode.StretchImage
                        e.Graphics.DrawImage(m_Picture, ClientRectangle)
                    Case PictureBoxSizeMode.CenterImage
                        ' For a 100x80 box and a 60x40 picture, the picture is drawn at (20,20). A
                        ' picture larger than the box gets negative offsets and is cut off equally
                        ' on both sides.
                        e.Graphics.DrawImage(m_Picture, (Width - m_Picture.Width) \ 2, (Height - m_Picture.Height) \ 2, m_Picture.Width, m_Picture.Height)
                    Case PictureBoxSizeMode.Zoom
                        ' The smaller ratio keeps the aspect and fits both sides. For a 100x80 box
                        ' and a 200x100 picture, the scale is min(0.5, 0.8) = 0.5, so the picture
                        ' is drawn 100x50 at (0,15).
                        Dim scale As Single = Math.Min(CSng(Width) / m_Picture.Width, CSng(Height) / m_Picture.Height)
                        Dim w As Integer = CInt(m_Picture.Width * scale), h As Integer = CInt(m_Picture.Height * scale)
                        e.Graphics.DrawImage(m_Picture, (Width - w) \ 2, (Height - h) \ 2, w, h)
                    Case Else
                        ' Normal and AutoSize draw the picture at its own size from the top-left
                        ' corner. Any part beyond the box is clipped.
                        e.Graphics.DrawImage(m_Picture, 0, 0, m_Picture.Width, m_Picture.Height)
                End Select
            End If
            ' A selected box gets a 2-pixel highlight set in by 1. Otherwise it gets a 1-pixel
            ' frame. The frame uses Width-1 and Height-1 because DrawRectangle covers one pixel
            ' more than its size.
            If IsSelected Then
                Using pen As New Pen(SystemColors.Highlight, 2)
                    e.Graphics.DrawRectangle(pen, New Rectangle(1, 1, Width - 2, Height - 2))
                End Using
            Else
                e.Graphics.DrawRectangle(SystemPens.ControlDark, New Rectangle(0, 0, Width - 1, Height - 1))
            End If
        End Sub

    End Class

End Namespace
