' Keeps text boxes, lines, pictures and any other controls on one board and rebuilds the drawing
' from XML. Every child added to or removed from Controls is sorted into one of four lists by its
' type, so Controls.Add is the one path that keeps the lists in step. A tool-box item dropped on
' the board is copied, placed by its grab point and selected. A move the user makes on the board
' is passed back through OnDragDrop, so the host's DragDrop event fires for drops and moves alike.
' Serialize writes every PCanvasItem child as an Item element, and Deserialize reads those
' elements back through Controls.Add.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq

Namespace Global.Chronos.CPM.Controls

    ''' <summary>
    ''' A drawing board that holds text boxes, lines and pictures: the location map's racks and
    ''' arrows, a label's fields and picture. A copy of a tool-box item is dropped on it, the user
    ''' selects and moves its items, and the whole drawing is saved to and loaded from a stream.
    ''' </summary>
    Public Class PCanvas
        Inherits Panel

        ''' <summary>
        ''' Kind of the current selection as reported by SelectedType; Machines and an empty
        ''' selection both give None.
        ''' </summary>
        Public Enum SelectedTypeEnum
            None
            Textbox
            Line
            Image
        End Enum

        ''' <summary>
        ''' Each list is built with the canvas and filled only through Track and Untrack in
        ''' OnControlAdded and OnControlRemoved.
        ''' </summary>
        Private ReadOnly m_TextBoxes As TextBoxCollection
        Private ReadOnly m_Lines As PCanvasItemCollection(Of PLine)
        Private ReadOnly m_PictureBoxes As PCanvasItemCollection(Of PPictureBox)
        Private ReadOnly m_Machines As PCanvasItemCollection(Of Control)
        ''' <summary>
        ''' At most one selected control; it is cleared when that control leaves Controls.
        ''' </summary>
        Private m_Selected As Control

        Public Sub New()
            m_TextBoxes = New TextBoxCollection(Me)
            m_Lines = New PCanvasItemCollection(Of PLine)(Me)
            m_PictureBoxes = New PCanvasItemCollection(Of PPictureBox)(Me)
            m_Machines = New PCanvasItemCollection(Of Control)(Me)
            ' AllowDrop is needed for the drag events to reach this panel, and Selectable lets
            ' Focus in OnMouseDown take the keyboard.
            AllowDrop = True
            SetStyle(ControlStyles.Selectable, True)
            DoubleBuffered = True
        End Sub

#Region "Items"
        Public ReadOnly Property TextBoxes As TextBoxCollection
            Get
                Return m_TextBoxes
            End Get
        End Property

        Public ReadOnly Property Lines As PCanvasItemCollection(Of PLine)
            Get
                Return m_Lines
            End Get
        End Property

        Public ReadOnly Property PictureBoxes As PCanvasItemCollection(Of PPictureBox)
            Get
                Return m_PictureBoxes
            End Get
        End Property

        ''' <summary>Any other controls put on the canvas.</summary>
        Public ReadOnly Property Machines As PCanvasItemCollection(Of Control)
            Get
                Return m_Machines
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            ' The types are tested in this order, and any control that is none of the three,
            ' PCanvasItem or not, goes to Machines.
            If TypeOf e.Control Is PTextBox Then
                m_TextBoxes.Track(CType(e.Control, PTextBox))
            ElseIf TypeOf e.Control Is PLine Then
                m_Lines.Track(CType(e.Control, PLine))
            ElseIf TypeOf e.Control Is PPictureBox Then
                m_PictureBoxes.Track(CType(e.Control, PPictureBox))
            Else
                m_Machines.Track(e.Control)
            End If
            MyBase.OnControlAdded(e)
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            If TypeOf e.Control Is PTextBox Then
                m_TextBoxes.Untrack(CType(e.Control, PTextBox))
            ElseIf TypeOf e.Control Is PLine Then
                m_Lines.Untrack(CType(e.Control, PLine))
            ElseIf TypeOf e.Control Is PPictureBox Then
                m_PictureBoxes.Untrack(CType(e.Control, PPictureBox))
            Else
                m_Machines.Untrack(e.Control)
            End If
            ' Clears the selection so it never refers to a control that is no longer on the board.
            If m_Selected Is e.Control Then Selected = Nothing
            MyBase.OnControlRemoved(e)
        End Sub
#End Region

#Region "Selection"
        ''' <summary>The item the user picked last, or Nothing.</summary>
        Public Property Selected As Control
            Get
                Return m_Selected
            End Get
            Set(ByVal value As Control)
                ' Both the old and the new control are repainted, so the old one loses its
                ' highlight and the new one gains it.
                Dim previous As Control = m_Selected
                m_Selected = value
                If previous IsNot Nothing Then previous.Invalidate()
                If value IsNot Nothing Then value.Invalidate()
            End Set
        End Property

        Public ReadOnly Property SelectedType As SelectedTypeEnum
            Get
                If TypeOf m_Selected Is PTextBox Then Return SelectedTypeEnum.Textbox
                If TypeOf m_Selected Is PLine Then Return SelectedTypeEnum.Line
                If TypeOf m_Selected Is PPictureBox Then Return SelectedTypeEnum.Image
                Return SelectedTypeEnum.None
            End Get
        End Property

        ''' <summary>A click on the empty board clears the selection.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            ' Mouse downs on an item reach that item's own handler, so this runs only for clicks
            ' on empty board.
            Selected = Nothing
            Focus()
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>
        ''' Outlines the rack whose text (or name) is the given one until the next repaint.
        ''' </summary>
        Public Sub DrawRectangleForSelectedRack(ByVal rackName As String)
            ' A Nothing name draws nothing; otherwise every box whose trimmed text or exact name
            ' matches is outlined.
            If rackName Is Nothing Then Exit Sub
            For Each box As PTextBox In m_TextBoxes
                If box.Text.Trim = rackName.Trim OrElse box.Name = rackName Then
                    Dim outline As Rectangle = box.Bounds
                    ' Inflate(3, 3) grows the outline on all sides, e.g. bounds (10, 10, 50, 20)
                    ' become (7, 7, 56, 26).
                    outline.Inflate(3, 3)
                    ' Drawn straight onto CreateGraphics rather than in OnPaint, so the outline
                    ' vanishes at the next repaint.
                    Using g As Graphics = CreateGraphics(), pen As New Pen(Color.Red, 2)
                        g.DrawRectangle(pen, outline)
                    End Using
                End If
            Next
        End Sub
#End Region

#Region "Dropping and moving"
        ''' <summary>
        ''' Formats are tried in this order; the first one that yields a PCanvasItem decides the
        ''' dragged item.
        ''' </summary>
        Private Shared ReadOnly s_ItemFormats As String() = {GetType(PTextBox).FullName, "Rack", GetType(PPictureBox).FullName, GetType(PLine).FullName}

        Private Shared Function DraggedItem(ByVal data As IDataObject) As PCanvasItem
            If data Is Nothing Then Return Nothing
            For Each format As String In s_ItemFormats
                ' autoConvert True also accepts data stored under a format that converts to this
                ' one.
                If data.GetDataPresent(format, True) Then
                    Dim item As PCanvasItem = TryCast(data.GetData(format, True), PCanvasItem)
                    If item IsNot Nothing Then Return item
                End If
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnDragEnter(ByVal e As DragEventArgs)
            ItemDragOver(e)
            MyBase.OnDragEnter(e)
        End Sub

        Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
            ItemDragOver(e)
            MyBase.OnDragOver(e)
        End Sub

        Friend Sub ItemDragOver(ByVal e As DragEventArgs)
            ' When no item is found, Effect stays as the caller set it, so the board refuses the
            ' drop.
            If DraggedItem(e.Data) IsNot Nothing Then e.Effect = DragDropEffects.Copy
        End Sub

        ''' <summary>
        ''' A tool-box item dropped here becomes a new item of the same kind at the drop point, the
        ''' last of its list and the selection; then the DragDrop event tells the host.
        ''' </summary>
        Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
            Dim item As PCanvasItem = DraggedItem(e.Data)
            ' An item already on this board is not copied; that is the ItemMoved case, where only
            ' the DragDrop event below is wanted.
            If item IsNot Nothing AndAlso item.Parent IsNot Me Then
                Dim copy As PCanvasItem = item.CreateCopy()
                Dim pt As Point = PointToClient(New Point(e.X, e.Y))
                ' The drop point minus the grab point keeps the mouse on the same spot of the
                ' copy: a drop at client (100, 60) with grab (20, 15) gives (80, 45); negative
                ' results clamp to 0.
                copy.Location = New Point(Math.Max(0, pt.X - item.GrabPoint.X), Math.Max(0, pt.Y - item.GrabPoint.Y))
                ' Adding runs OnControlAdded, which puts the copy at the end of its type's list.
                Controls.Add(copy)
                Selected = copy
            End If
            ' The base call raises DragDrop, so the host sees both a new copy and a moved item.
            MyBase.OnDragDrop(e)
        End Sub

        ''' <summary>
        ''' Items forward drops that land on them here, so a drop on an item counts as a drop on the
        ''' board.
        ''' </summary>
        Friend Sub ItemDragDrop(ByVal e As DragEventArgs)
            OnDragDrop(e)
        End Sub

        ''' <summary>An item the user moved on the board is reported as dropped where it now is.</summary>
        Friend Sub ItemMoved(ByVal item As PCanvasItem)
            ' The data object carries the item itself under its own formats, so DraggedItem finds
            ' it and, since its parent is this board, makes no copy.
            Dim data As New DataObject()
            For Each format As String In item.DragFormats()
                data.SetData(format, item)
            Next
            ' Screen coordinates are passed because OnDragDrop turns e.X and e.Y back into client
            ' coordinates.
            Dim screen As Point = PointToScreen(item.Location)
            OnDragDrop(New DragEventArgs(data, 0, screen.X, screen.Y, DragDropEffects.Move, DragDropEffects.Move))
        End Sub
#End Region

#Region "Saving and loading"
        ''' <summary>The drawing (every text box, line and picture with its properties) as XML.</summary>
        Public Function Serialize() As MemoryStream
            Dim root As New XElement("PCanvas")
            ' Only PCanvasItem children are written; the controls in Machines are skipped.
            For Each c As Control In Controls
                Dim item As PCanvasItem = TryCast(c, PCanvasItem)
                If item Is Nothing Then Continue For
                ' Colours are stored as ARGB integers, and the font as an invariant-culture
                ' string, so a file reads back the same under any culture.
                Dim x As New XElement("Item",
                    New XAttribute("Type", item.GetType.Name),
                    New XAttribute("Name", If(item.Name, String.Empty)),
                    New XAttribute("X", item.Left), New XAttribute("Y", item.Top),
                    New XAttribute("Width", item.Width), New XAttribute("Height", item.Height),
                    New XAttribute("Text", If(item.Text, String.Empty)),
                    New XAttribute("BackColor", item.BackColor.ToArgb), New XAttribute("ForeColor", item.ForeColor.ToArgb),
                    New XAttribute("Font", TypeDescriptor.GetConverter(GetType(Font)).ConvertToInvariantString(item.Font)))
                If TypeOf item Is PTextBox Then
                    Dim box As PTextBox = CType(item, PTextBox)
                    x.Add(New XAttribute("Mode", box.mode.ToString), New XAttribute("Align", box.TextAlign.ToString),
                          New XAttribute("MultiLine", box.MultiLine))
                ElseIf TypeOf item Is PLine Then
                    Dim line As PLine = CType(item, PLine)
                    x.Add(New XAttribute("Mode", line.mode.ToString), New XAttribute("PenColor", line.PenStyle.Color.ToArgb),
                          New XAttribute("PenWidth", line.PenStyle.Width), New XAttribute("ArrowPointToRight", line.ArrowPointToRight),
                          New XAttribute("ShowArrowAnchor", line.ShowArrowAnchor),
                          New XAttribute("OriginX", line.Origin.X), New XAttribute("OriginY", line.Origin.Y))
                ElseIf TypeOf item Is PPictureBox Then
                    Dim pic As PPictureBox = CType(item, PPictureBox)
                    x.Add(New XAttribute("Mode", pic.mode.ToString), New XAttribute("SizeMode", pic.SizeMode.ToString))
                    If pic.GetCurrentPicture IsNot Nothing Then
                        Using ms As New MemoryStream()
                            ' The picture is copied into a new Bitmap and saved as PNG, then kept
                            ' as Base64 in the attribute; with no picture the attribute is left
                            ' out.
                            Using copy As New Bitmap(pic.GetCurrentPicture)
                                copy.Save(ms, Imaging.ImageFormat.Png)
                            End Using
                            x.Add(New XAttribute("Picture", Convert.ToBase64String(ms.ToArray)))
                        End Using
                    End If
                End If
                ' Each stored property becomes a child Property element with its key and value.
                For Each p As KeyValuePair(Of String, String) In item.Properties
                    x.Add(New XElement("Property", New XAttribute("Key", p.Key), New XAttribute("Value", p.Value)))
                Next
                root.Add(x)
            Next
            Dim result As New MemoryStream()
            root.Save(result)
            ' Rewound so the caller can read the XML from its start.
            result.Position = 0
            Return result
        End Function

        ''' <summary>Replaces the canvas's items with the drawing that Serialize wrote.</summary>
        Public Sub Deserialize(ByVal stream As Stream)
            ' Only the text box, line and picture lists are emptied before loading; the Machines
            ' list is left as it is.
            m_TextBoxes.Clear()
            m_Lines.Clear()
            m_PictureBoxes.Clear()
            ' PenWidth was written through XAttribute in invariant form, so it is parsed with the
            ' invariant culture.
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            For Each x As XElement In XElement.Load(stream).Elements("Item")
                Dim item As PCanvasItem
                ' Type holds the short class name that Serialize wrote; unknown names reach Case
                ' Else and are skipped.
                Select Case CStr(x.Attribute("Type"))
                    Case GetType(PTextBox).Name
                        Dim box As New PTextBox()
                        ' Enum names are parsed back from what ToString wrote; a missing attribute
                        ' makes Parse throw.
                        box.mode = CType([Enum].Parse(GetType(PTextBox.Operation_Mode), CStr(x.Attribute("Mode"))), PTextBox.Operation_Mode)
                        box.TextAlign = CType([Enum].Parse(GetType(HorizontalAlignment), CStr(x.Attribute("Align"))), HorizontalAlignment)
                        box.MultiLine = CBool(x.Attribute("MultiLine"))
                        item = box
                    Case GetType(PLine).Name
                        Dim line As New PLine()
                        line.mode = CType([Enum].Parse(GetType(PLine.Operation_Mode), CStr(x.Attribute("Mode"))), PLine.Operation_Mode)
                        line.PenStyle = New Pen(Color.FromArgb(CInt(x.Attribute("PenColor"))), Single.Parse(CStr(x.Attribute("PenWidth")), inv))
                        line.ArrowPointToRight = CBool(x.Attribute("ArrowPointToRight"))
                        line.ShowArrowAnchor = CBool(x.Attribute("ShowArrowAnchor"))
                        line.Origin = New Point(CInt(x.Attribute("OriginX")), CInt(x.Attribute("OriginY")))
                        item = line
                    Case GetType(PPictureBox).Name
                        Dim pic As New PPictureBox()
                        pic.mode = CType([Enum].Parse(GetType(PPictureBox.Operation_Mode), CStr(x.Attribute("Mode"))), PPictureBox.Operation_Mode)
                        If x.Attribute("Picture") IsNot Nothing Then
                            ' The Base64 text is decoded to PNG bytes and read into a new Bitmap
                            ' before it is handed to the picture box.
                            pic.SetPicture(New Bitmap(New MemoryStream(Convert.FromBase64String(CStr(x.Attribute("Picture"))))))
                        End If
                        ' SizeMode is applied after the picture has been set.
                        pic.StrecthPicture(CType([Enum].Parse(GetType(PictureBoxSizeMode), CStr(x.Attribute("SizeMode"))), PictureBoxSizeMode))
                        item = pic
                    Case Else
                        Continue For
                End Select
                item.Name = CStr(x.Attribute("Name"))
                ' Bounds sets position and size in one step, after the type-specific settings.
                item.Bounds = New Rectangle(CInt(x.Attribute("X")), CInt(x.Attribute("Y")), CInt(x.Attribute("Width")), CInt(x.Attribute("Height")))
                item.Text = CStr(x.Attribute("Text"))
                item.BackColor = Color.FromArgb(CInt(x.Attribute("BackColor")))
                item.ForeColor = Color.FromArgb(CInt(x.Attribute("ForeColor")))
                item.Font = CType(TypeDescriptor.GetConverter(GetType(Font)).ConvertFromInvariantString(CStr(x.Attribute("Font"))), Font)
                For Each p As XElement In x.Elements("Property")
                    ' The indexer adds or overwrites; the dictionary ignores case, so keys that
                    ' differ only in case end up as one entry.
                    item.Properties(CStr(p.Attribute("Key"))) = CStr(p.Attribute("Value"))
                Next
                ' Adding runs OnControlAdded, so items join their lists in the order they appear
                ' in the file.
                Controls.Add(item)
            Next
        End Sub
#End Region

    End Class

End Namespace
