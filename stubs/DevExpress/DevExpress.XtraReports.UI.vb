' Plain stand-in for the DevExpress.XtraReports.UI namespace: a report holds its data source, bands, controls with
' their bindings, calculated fields and parameters. Preview, print and export render the bound rows as plain text
' lines (no layout engine); SaveLayout/LoadLayout keep the report's definition as plain XML.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters

Namespace DevExpress.XtraReports.UI

    ''' <summary>
    ''' Preview, print and every export call CreateDocument, so each one renders the report afresh
    ''' through ReportWriter. DevExpress instead builds one paged document in the printing system
    ''' and saves layouts in its own .repx format, not in the XML that LayoutXml writes.
    ''' </summary>
    Public Class XRControl
        Inherits Component

        Private _controls As XRControlCollection

        Public Property Name As String = ""
        Public Overridable Property Text As String = ""
        <Browsable(False)> Public Property Tag As Object
        Public Property Location As Point
        Public Property Size As New Size(100, 25)
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property Visible As Boolean = True
        <Browsable(False)> Public Property Parent As XRControl
        <Browsable(False)> Public ReadOnly Property DataBindings As New XRBindingCollection

        <Browsable(False)> Public ReadOnly Property Controls As XRControlCollection
            Get
                If _controls Is Nothing Then _controls = New XRControlCollection(Me)
                Return _controls
            End Get
        End Property

        <Browsable(False)> Public ReadOnly Property Report As XtraReport
            Get
                Dim c As XRControl = Me
                While c IsNot Nothing AndAlso TypeOf c IsNot XtraReport
                    c = c.Parent
                End While
                Return CType(c, XtraReport)
            End Get
        End Property

        ''' <summary>
        ''' Handlers receive a PrintEventArgs whose Cancel is never read here, so setting it does
        ''' not hide the control as it does in DevExpress; setting Visible to False works instead,
        ''' because RenderBand checks Visible after raising the event.
        ''' </summary>
        Public Event BeforePrint As PrintEventHandler

        Friend Sub OnBeforePrint()
            RaiseEvent BeforePrint(Me, New PrintEventArgs())
        End Sub

        ' The text this control shows for the rows being rendered.
        Friend Overridable Function DisplayText(w As ReportWriter) As String
            Dim b = DataBindings("Text")
            If b Is Nothing Then Return Text
            Dim v = w.Resolve(b.DataMember, b.DataSource)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If String.IsNullOrEmpty(b.FormatString) Then Return Convert.ToString(v)
            Return If(b.FormatString.Contains("{0"), String.Format(b.FormatString, v), Strings.Format(v, b.FormatString))
        End Function

        Friend Iterator Function AllControls() As IEnumerable(Of XRControl)
            For Each c In Controls
                Yield c
                For Each d In c.AllControls() : Yield d : Next
            Next
        End Function
    End Class

    Public Class XRControlCollection
        Inherits ObjectModel.Collection(Of XRControl)

        Private ReadOnly _owner As XRControl

        Public Sub New(owner As XRControl)
            _owner = owner
        End Sub

        Public Sub AddRange(items As XRControl())
            For Each c In items : Add(c) : Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As XRControl
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As XRControl)
            If item.Parent IsNot Nothing AndAlso item.Parent IsNot _owner Then item.Parent.Controls.Remove(item)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ' A typed view over a control's children (table rows, row cells, report bands).
    Public Class XRTypedCollection(Of T As XRControl)
        Implements IEnumerable(Of T)

        Private ReadOnly _owner As XRControl

        Public Sub New(owner As XRControl)
            _owner = owner
        End Sub

        Public Sub Add(item As T)
            _owner.Controls.Add(item)
        End Sub

        Public Sub AddRange(items As T())
            For Each c In items : _owner.Controls.Add(c) : Next
        End Sub

        Public Sub Remove(item As T)
            _owner.Controls.Remove(item)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return _owner.Controls.OfType(Of T)().ElementAt(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _owner.Controls.OfType(Of T)().Count()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return _owner.Controls.OfType(Of T)().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, "")
        End Sub

        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName : Me.DataSource = dataSource : Me.DataMember = dataMember : Me.FormatString = formatString
        End Sub

        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRBindingCollection
        Inherits ObjectModel.Collection(Of XRBinding)

        Public Overloads Sub Add(propertyName As String, dataSource As Object, dataMember As String)
            Add(New XRBinding(propertyName, dataSource, dataMember))
        End Sub

        Public Overloads Sub Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Add(New XRBinding(propertyName, dataSource, dataMember, formatString))
        End Sub

        Default Public Overloads ReadOnly Property Item(propertyName As String) As XRBinding
            Get
                Return Me.FirstOrDefault(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class XRTableCell
        Inherits XRLabel
    End Class

    Public Class XRTableRow
        Inherits XRControl

        Public ReadOnly Property Cells As New XRTypedCollection(Of XRTableCell)(Me)
    End Class

    Public Class XRTable
        Inherits XRControl

        Public ReadOnly Property Rows As New XRTypedCollection(Of XRTableRow)(Me)
    End Class

    Public Class XRLine
        Inherits XRControl

        Friend Overrides Function DisplayText(w As ReportWriter) As String
            ' A line always renders as 40 dashes here, whatever its size; DevExpress draws a
            ' graphic line.
            Return New String("-"c, 40)
        End Function
    End Class

    Public Class XRPictureBox
        Inherits XRControl

        <Browsable(False)> Public Property Image As Image
        Public Property Sizing As ImageSizeMode
    End Class

    Public Class XRPageInfo
        Inherits XRControl

        Public Property PageInfo As PageInfo = PageInfo.NumberOfTotal
        Public Property Format As String = ""

        Friend Overrides Function DisplayText(w As ReportWriter) As String
            ' Page and Pages stay 1 because nothing is paged, so every kind but DateTime shows 1,
            ' including the roman and user-name kinds; DevExpress prints the real value on each
            ' page.
            Dim v As Object = If(PageInfo = PageInfo.DateTime, CObj(Now), CObj(w.Page))
            Return If(String.IsNullOrEmpty(Format), Convert.ToString(v), String.Format(Format, v, w.Pages))
        End Function
    End Class

    Public MustInherit Class Band
        Inherits XRControl

        <Browsable(False)> Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class GroupHeaderBand
        Inherits Band
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class GroupFooterBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    ' A band (the report itself or a detail report) that iterates the rows of its data member.
    Public MustInherit Class XtraReportBase
        Inherits Band

        <Browsable(False)> Public Property DataSource As Object
        Public Property DataMember As String = ""
        <Browsable(False)> Public ReadOnly Property Bands As New XRTypedCollection(Of Band)(Me)
    End Class

    Public Class DetailReportBand
        Inherits XtraReportBase
    End Class

    Public Enum FieldType
        None
        [String]
        DateTime
        TimeSpan
        [Byte]
        Int16
        Int32
        Float
        [Double]
        [Decimal]
        [Boolean]
        Guid
    End Enum

    ' A field computed from an expression over the columns of its data member's table ([col] syntax).
    Public Class CalculatedField
        Inherits Component

        Public Property Name As String = ""
        Public Property DisplayName As String = ""
        <Browsable(False)> Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property Expression As String = ""
        Public Property FieldType As FieldType
    End Class

    Public Class CalculatedFieldCollection
        Inherits ObjectModel.Collection(Of CalculatedField)

        Public Sub AddRange(items As CalculatedField())
            For Each f In items : Add(f) : Next
        End Sub
    End Class

    Public Class XRWatermark
        Inherits DevExpress.XtraPrinting.Drawing.Watermark
    End Class

    Public Class XtraReport
        Inherits XtraReportBase

        Private _ps As PrintingSystem

        <Browsable(False)> Public ReadOnly Property CalculatedFields As New CalculatedFieldCollection
        <Browsable(False)> Public ReadOnly Property Parameters As New ParameterCollection
        <Browsable(False)> Public ReadOnly Property Watermark As New XRWatermark

        <Browsable(False)> Public ReadOnly Property PrintingSystem As PrintingSystem
            Get
                If _ps Is Nothing Then _ps = New PrintingSystem()
                Return _ps
            End Get
        End Property

        Public Property Margins As Margins
            Get
                Return PrintingSystem.PageSettings.Margins
            End Get
            Set(value As Margins)
                PrintingSystem.PageSettings.Margins = value
            End Set
        End Property

        Public Property Landscape As Boolean
            Get
                Return PrintingSystem.PageSettings.Landscape
            End Get
            Set(value As Boolean)
                PrintingSystem.PageSettings.Landscape = value
            End Set
        End Property

        Public Property PaperKind As PaperKind
            Get
                Return PrintingSystem.PageSettings.PaperKind
            End Get
            Set(value As PaperKind)
                PrintingSystem.PageSettings.PaperKind = value
            End Set
        End Property

        ' The rendered document: one entry per line, each line a list of cell texts.
        Public Function CreateDocument() As List(Of String())
            ' Here it returns the rendered lines and leaves PrintingSystem without pages; the
            ' DevExpress method returns nothing and fills the printing system with pages.
            Return New ReportWriter(Me).Render()
        End Function

        Public Sub ShowPreview()
            Dim f As New ReportPreviewForm(Me)
            f.Show()
        End Sub

        ''' <summary>
        ''' The look-and-feel argument is ignored here; DevExpress styles the preview window with
        ''' it.
        ''' </summary>
        Public Sub ShowPreview(lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel)
            ShowPreview()
        End Sub

        Public Sub ShowPreviewDialog()
            Using f As New ReportPreviewForm(Me)
                f.ShowDialog()
            End Using
        End Sub

        Public Sub ShowPreviewDialog(lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel)
            ShowPreviewDialog()
        End Sub

        Public Sub Print()
            Print("")
        End Sub

        ' Sends the rendered lines to the given printer (the default one when empty).
        Public Sub Print(printerName As String)
            ' Each rendered line is drawn as one string with its cells joined by three spaces.
            ' PaperKind is not applied to the print job here, while DevExpress prints the laid-out
            ' pages at the report's paper size.
            Dim lines = CreateDocument().Select(Function(l) String.Join("   ", l)).ToList()
            Dim i As Integer = 0
            Using doc As New PrintDocument()
                If Not String.IsNullOrEmpty(printerName) Then doc.PrinterSettings.PrinterName = printerName
                doc.DefaultPageSettings.Landscape = Landscape
                doc.DefaultPageSettings.Margins = Margins
                AddHandler doc.PrintPage,
                    Sub(s, e)
                        Dim f As Font = If(Font, New Font(FontFamily.GenericMonospace, 9))
                        Dim y As Single = e.MarginBounds.Top
                        While i < lines.Count AndAlso y + f.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                            e.Graphics.DrawString(lines(i), f, Brushes.Black, e.MarginBounds.Left, y)
                            y += f.GetHeight(e.Graphics) : i += 1
                        End While
                        e.HasMorePages = i < lines.Count
                    End Sub
                doc.Print()
            End Using
        End Sub

        Public Sub ExportToPdf(path As String)
            Using s As New FileStream(path, FileMode.Create) : ExportToPdf(s) : End Using
        End Sub

        Public Sub ExportToPdf(stream As Stream)
            ReportWriter.WritePdf(CreateDocument().Select(Function(l) String.Join("   ", l)).ToList(), stream)
        End Sub

        ' An HTML table, which spreadsheet programs open as a sheet.
        Public Sub ExportToXls(path As String)
            Using s As New FileStream(path, FileMode.Create) : ExportToXls(s) : End Using
        End Sub

        Public Sub ExportToXls(stream As Stream)
            Dim enc = Function(t As String) Net.WebUtility.HtmlEncode(t)
            Dim rows = CreateDocument().Select(Function(l) "<tr>" & String.Concat(l.Select(Function(c) "<td>" & enc(c) & "</td>")) & "</tr>")
            WriteText(stream, "<html><head><meta charset=""utf-8""></head><body><table>" & vbCrLf & String.Join(vbCrLf, rows) & vbCrLf & "</table></body></html>")
        End Sub

        Public Sub ExportToCsv(path As String)
            Using s As New FileStream(path, FileMode.Create) : ExportToCsv(s) : End Using
        End Sub

        Public Sub ExportToCsv(stream As Stream)
            Dim q = Function(c As String) If(c.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & c.Replace("""", """""") & """", c)
            WriteText(stream, String.Join(vbCrLf, CreateDocument().Select(Function(l) String.Join(",", l.Select(q)))) & vbCrLf)
        End Sub

        Public Sub ExportToText(path As String)
            Using s As New FileStream(path, FileMode.Create) : ExportToText(s) : End Using
        End Sub

        Public Sub ExportToText(stream As Stream)
            WriteText(stream, String.Join(vbCrLf, CreateDocument().Select(Function(l) String.Join(vbTab, l))) & vbCrLf)
        End Sub

        Private Shared Sub WriteText(stream As Stream, text As String)
            Dim b = System.Text.Encoding.UTF8.GetBytes(text)
            stream.Write(b, 0, b.Length)
            stream.Flush()
        End Sub

        Public Sub SaveLayout(fileName As String)
            Using s As New FileStream(fileName, FileMode.Create) : SaveLayout(s) : End Using
        End Sub

        Public Sub SaveLayout(stream As Stream)
            LayoutXml.Save(Me, stream)
        End Sub

        Public Sub LoadLayout(fileName As String)
            Using s As New FileStream(fileName, FileMode.Open, FileAccess.Read) : LoadLayout(s) : End Using
        End Sub

        Public Sub LoadLayout(stream As Stream)
            LayoutXml.Load(Me, stream)
        End Sub
    End Class

    ' Renders a report's bands for its rows as text lines.
    Friend Class ReportWriter
        Private Shared ReadOnly BandOrder As Type() = {GetType(TopMarginBand), GetType(ReportHeaderBand), GetType(PageHeaderBand),
            GetType(GroupHeaderBand), GetType(DetailBand), GetType(DetailReportBand), GetType(GroupFooterBand),
            GetType(ReportFooterBand), GetType(PageFooterBand), GetType(BottomMarginBand)}
        Private ReadOnly _report As XtraReport
        Private ReadOnly _rows As New List(Of DataRow)
        Private ReadOnly _lines As New List(Of String())
        Private ReadOnly _added As New List(Of DataColumn)
        Private ReadOnly _headed As New HashSet(Of DataTable)

        Public Sub New(report As XtraReport)
            _report = report
        End Sub

        Public ReadOnly Property Page As Integer = 1
        Public ReadOnly Property Pages As Integer = 1

        Public Function Render() As List(Of String())
            ' The watermark becomes the first text line here, instead of being drawn across each
            ' page as DevExpress does.
            If Not String.IsNullOrEmpty(_report.Watermark.Text) Then _lines.Add({_report.Watermark.Text})
            Try
                RenderBase(_report, Nothing)
            Finally
                For Each c In _added : c.Table.Columns.Remove(c) : Next
            End Try
            Return _lines
        End Function

        Private Sub RenderBase(rb As XtraReportBase, source As Object)
            Dim src = If(rb.DataSource, source)
            Dim rows = GetRows(src, rb.DataMember)
            Dim seq As List(Of Band) = rb.Bands.ToList()
            If Not seq.OfType(Of DetailBand)().Any() Then seq.Add(Nothing)
            ' Bands print once each in the fixed BandOrder, with no grouping or paging. Group
            ' headers and footers appear once, not per group, and page headers and footers appear
            ' once per report, not per page as in DevExpress. A report without a DetailBand gets
            ' Nothing sorted at index 4, so its rows still print in the detail position.
            For Each b In seq.OrderBy(Function(x) If(x Is Nothing, 4, Array.IndexOf(BandOrder, x.GetType())))
                If TypeOf b Is DetailReportBand Then
                    If rows.Count = 0 Then RenderBase(CType(b, DetailReportBand), src)
                ElseIf b IsNot Nothing AndAlso TypeOf b IsNot DetailBand Then
                    RenderBand(b, Nothing)
                Else
                    For Each r In rows
                        _rows.Insert(0, r)
                        RenderBand(b, r)
                        For Each dr In rb.Bands.OfType(Of DetailReportBand)() : RenderBase(dr, src) : Next
                        _rows.RemoveAt(0)
                    Next
                End If
            Next
        End Sub

        ' A band's controls in reading order; controls at the same top share a line, table rows get a line each.
        ' A detail band without controls shows every column of its row.
        Private Sub RenderBand(b As Band, row As DataRow)
            If b IsNot Nothing Then
                b.OnBeforePrint()
                If Not b.Visible Then Return
            End If
            If b Is Nothing OrElse b.Controls.Count = 0 Then
                If row Is Nothing Then Return
                If _headed.Add(row.Table) Then _lines.Add(row.Table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
                _lines.Add(row.ItemArray.Select(Function(v) Convert.ToString(v)).ToArray())
                Return
            End If
            Dim line As New List(Of String), top As Integer = Integer.MinValue
            For Each c In b.Controls.OrderBy(Function(x) x.Location.Y).ThenBy(Function(x) x.Location.X)
                c.OnBeforePrint()
                If Not c.Visible Then Continue For
                If TypeOf c Is XRTable OrElse TypeOf c Is XRLine OrElse c.Location.Y <> top Then
                    If line.Count > 0 Then _lines.Add(line.ToArray())
                    line = New List(Of String) : top = c.Location.Y
                End If
                If TypeOf c Is XRTable Then
                    For Each tr In CType(c, XRTable).Rows
                        _lines.Add(tr.Cells.Where(Function(x) x.Visible).Select(Function(x) x.DisplayText(Me)).ToArray())
                    Next
                    top = Integer.MinValue
                Else
                    Dim t = c.DisplayText(Me)
                    If Not String.IsNullOrEmpty(t) Then line.Add(t)
                End If
            Next
            If line.Count > 0 Then _lines.Add(line.ToArray())
        End Sub

        ' Rows of a data member: a table of a DataSet, a relation path "Table.Relation" (child rows of the current
        ' row), a DataTable, DataView or list of objects. Calculated fields become expression columns of the table.
        Private Function GetRows(src As Object, member As String) As List(Of DataRow)
            Dim t As DataTable = Nothing
            member = If(member, "")
            If TypeOf src Is IListSource AndAlso TypeOf src IsNot DataSet AndAlso TypeOf src IsNot DataTable Then src = CType(src, IListSource).GetList()
            If TypeOf src Is DataSet Then
                Dim ds = CType(src, DataSet)
                Dim dot = member.LastIndexOf("."c)
                If dot > 0 AndAlso ds.Relations.Contains(member.Substring(dot + 1)) Then
                    Dim rel = ds.Relations(member.Substring(dot + 1))
                    Dim parent = _rows.FirstOrDefault(Function(r) r.Table Is rel.ParentTable)
                    AddCalculated(rel.ChildTable)
                    Return If(parent Is Nothing, New List(Of DataRow), parent.GetChildRows(rel).ToList())
                End If
                t = If(ds.Tables.Contains(member), ds.Tables(member), If(ds.Tables.Count > 0 AndAlso member = "", ds.Tables(0), Nothing))
            ElseIf TypeOf src Is DataTable Then
                t = CType(src, DataTable)
            ElseIf TypeOf src Is DataView Then
                AddCalculated(CType(src, DataView).Table)
                Return CType(src, DataView).Cast(Of DataRowView)().Select(Function(v) v.Row).ToList()
            ElseIf TypeOf src Is IList Then
                t = ListToTable(CType(src, IList))
            End If
            If t Is Nothing Then Return New List(Of DataRow)
            AddCalculated(t)
            Return t.Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).ToList()
        End Function

        Private Sub AddCalculated(t As DataTable)
            For Each f In _report.CalculatedFields
                If t.Columns.Contains(f.Name) OrElse String.IsNullOrEmpty(f.Expression) Then Continue For
                If f.DataMember <> "" AndAlso Not f.DataMember.Split("."c).Last().Equals(t.TableName, StringComparison.OrdinalIgnoreCase) Then Continue For
                Try
                    ' Expressions are parsed with the ADO.NET DataColumn expression syntax here,
                    ' not the DevExpress criteria language, so functions that only the criteria
                    ' language offers make this add fail.
                    _added.Add(t.Columns.Add(f.Name, GetType(Object), f.Expression))
                Catch ex As Exception
                    ' An expression ADO.NET cannot evaluate leaves the field empty.
                End Try
            Next
        End Sub

        Private Shared Function ListToTable(list As IList) As DataTable
            Dim t As New DataTable("List")
            Dim props = ListBindingHelper.GetListItemProperties(list)
            For Each p As PropertyDescriptor In props : t.Columns.Add(p.Name, GetType(Object)) : Next
            For Each o In list
                t.Rows.Add(props.Cast(Of PropertyDescriptor)().Select(Function(p) p.GetValue(o)).ToArray())
            Next
            Return t
        End Function

        ' The value of a data member: "Parameters.name", "table.column" or "column", read from the rows being
        ' rendered (innermost first), else from the first row of the named table.
        Public Function Resolve(member As String, source As Object) As Object
            If String.IsNullOrEmpty(member) Then Return Nothing
            If member.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase) Then
                Dim p = _report.Parameters(member.Substring(11))
                Return If(p Is Nothing, Nothing, p.Value)
            End If
            Dim dot = member.LastIndexOf("."c)
            Dim tbl = If(dot > 0, member.Substring(0, dot).Split("."c).Last(), ""), col = member.Substring(dot + 1)
            For Each r In _rows
                If (tbl = "" OrElse r.Table.TableName.Equals(tbl, StringComparison.OrdinalIgnoreCase)) AndAlso r.Table.Columns.Contains(col) Then Return r(col)
            Next
            For Each r In _rows
                If r.Table.Columns.Contains(col) Then Return r(col)
            Next
            Dim rows = GetRows(If(source, _report.DataSource), If(tbl = "", _report.DataMember, tbl))
            If rows.Count > 0 AndAlso rows(0).Table.Columns.Contains(col) Then Return rows(0)(col)
            Return Nothing
        End Function

        ' A minimal PDF: Courier text, 60 lines a page.
        Public Shared Sub WritePdf(lines As List(Of String), stream As Stream)
            ' Every PDF page is A4 in size (595 by 842 points) and holds 60 Courier lines,
            ' whatever the report's paper kind, orientation and fonts. Characters above code 255
            ' are written as question marks. DevExpress exports the laid-out pages instead.
            Dim pages = Enumerable.Range(0, Math.Max(1, CInt(Math.Ceiling(lines.Count / 60.0)))).Select(Function(p) lines.Skip(p * 60).Take(60).ToList()).ToList()
            Dim objs As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "", "<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"}
            Dim kids As New List(Of String)
            For Each pg In pages
                Dim esc = Function(s As String) s.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
                Dim content = "BT /F1 9 Tf 11 TL 36 806 Td " & String.Join(" ", pg.Select(Function(l) "(" & esc(l) & ") Tj T*")) & " ET"
                objs.Add("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
                objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & objs.Count & " 0 R >>")
                kids.Add(objs.Count & " 0 R")
            Next
            objs(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & kids.Count & " >>"
            Dim sb As New System.Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim offsets As New List(Of Integer)
            For i = 0 To objs.Count - 1
                offsets.Add(sb.Length)
                sb.Append(i + 1 & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref = sb.Length
            sb.Append("xref" & vbLf & "0 " & objs.Count + 1 & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets : sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf) : Next
            sb.Append("trailer" & vbLf & "<< /Size " & objs.Count + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Dim bytes = sb.ToString().Select(Function(ch) If(AscW(ch) < 256, CByte(AscW(ch)), CByte(63))).ToArray()
            stream.Write(bytes, 0, bytes.Length)
            stream.Flush()
        End Sub
    End Class

    ' The plain preview window: the rendered lines, with Print and Export.
    Friend Class ReportPreviewForm
        Inherits Form

        Public Sub New(report As XtraReport)
            Text = If(String.IsNullOrEmpty(report.Name), "Preview", report.Name)
            Size = New Size(900, 650)
            Dim box As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9),
                .Text = String.Join(vbCrLf, report.CreateDocument().Select(Function(l) String.Join(vbTab, l)))}
            Dim bar As New ToolStrip With {.Dock = DockStyle.Top}
            Dim ps = report.PrintingSystem
            ' Only the Print and ExportFile settings are checked here. Visibility set for
            ' PrintDirect, ExportPdf, ExportXls, ExportCsv, ExportTxt or SendFile changes nothing
            ' in this window, unlike in the DevExpress preview.
            If ps.GetCommandVisibility(PrintingSystemCommand.Print) <> CommandVisibility.None Then
                bar.Items.Add("Print", Nothing, Sub()
                                                    Try
                                                        report.Print()
                                                    Catch ex As Exception
                                                        MessageBox.Show(Me, ex.Message, Text)
                                                    End Try
                                                End Sub)
            End If
            If ps.GetCommandVisibility(PrintingSystemCommand.ExportFile) <> CommandVisibility.None Then
                bar.Items.Add("Export...", Nothing,
                    Sub()
                        Using d As New SaveFileDialog With {.Filter = "PDF file|*.pdf|Excel file|*.xls|CSV file|*.csv|Text file|*.txt"}
                            If d.ShowDialog(Me) <> DialogResult.OK Then Return
                            Select Case d.FilterIndex
                                Case 1 : report.ExportToPdf(d.FileName)
                                Case 2 : report.ExportToXls(d.FileName)
                                Case 3 : report.ExportToCsv(d.FileName)
                                Case Else : report.ExportToText(d.FileName)
                            End Select
                        End Using
                    End Sub)
            End If
            bar.Items.Add("Close", Nothing, Sub() Close())
            Controls.Add(box)
            Controls.Add(bar)
        End Sub
    End Class

    ' The report definition as plain XML: each control's simple properties as attributes, its bindings and
    ' children as elements; calculated fields, parameters, watermark and a DataSet/DataTable source beside them.
    Friend Module LayoutXml
        Private Function Props(o As Object) As IEnumerable(Of PropertyDescriptor)
            ' Only browsable, writable properties declared in DevExpress namespaces and
            ' convertible to and from strings are kept. Image, Tag and DataSource are therefore
            ' never saved, whereas a DevExpress layout also stores a picture box's image.
            Return TypeDescriptor.GetProperties(o).Cast(Of PropertyDescriptor)().Where(Function(p) p.IsBrowsable AndAlso Not p.IsReadOnly AndAlso
                p.ComponentType.Namespace IsNot Nothing AndAlso p.ComponentType.Namespace.StartsWith("DevExpress") AndAlso
                p.Converter.CanConvertFrom(GetType(String)) AndAlso p.Converter.CanConvertTo(GetType(String)))
        End Function

        Private Function Element(doc As XmlDocument, tag As String, o As Object) As XmlElement
            Dim el = doc.CreateElement(tag)
            For Each p In Props(o)
                Dim v = p.GetValue(o)
                If v IsNot Nothing Then el.SetAttribute(p.Name, p.Converter.ConvertToInvariantString(v))
            Next
            Return el
        End Function

        Private Sub ReadProps(el As XmlElement, o As Object)
            For Each p In Props(o)
                If el.HasAttribute(p.Name) Then p.SetValue(o, p.Converter.ConvertFromInvariantString(el.GetAttribute(p.Name)))
            Next
        End Sub

        Private Function ControlElement(doc As XmlDocument, c As XRControl) As XmlElement
            Dim el = Element(doc, "Control", c)
            el.SetAttribute("Type", If(c.GetType().Assembly Is GetType(XRControl).Assembly, c.GetType().FullName, c.GetType().AssemblyQualifiedName))
            For Each b In c.DataBindings
                Dim be = doc.CreateElement("Binding")
                be.SetAttribute("PropertyName", b.PropertyName) : be.SetAttribute("DataMember", b.DataMember) : be.SetAttribute("FormatString", If(b.FormatString, ""))
                el.AppendChild(be)
            Next
            For Each child In c.Controls : el.AppendChild(ControlElement(doc, child)) : Next
            Return el
        End Function

        Public Sub Save(r As XtraReport, stream As Stream)
            Dim doc As New XmlDocument
            Dim root = ControlElement(doc, r)
            doc.AppendChild(root)
            root.AppendChild(Element(doc, "Watermark", r.Watermark))
            For Each f In r.CalculatedFields : root.AppendChild(Element(doc, "CalculatedField", f)) : Next
            For Each p In r.Parameters
                Dim pe = Element(doc, "Parameter", p)
                pe.SetAttribute("ParameterType", p.Type.FullName)
                If p.Value IsNot Nothing Then pe.SetAttribute("Value", Convert.ToString(p.Value, Globalization.CultureInfo.InvariantCulture))
                root.AppendChild(pe)
            Next
            If TypeOf r.DataSource Is DataSet OrElse TypeOf r.DataSource Is DataTable Then
                Dim sw As New StringWriter
                If TypeOf r.DataSource Is DataSet Then CType(r.DataSource, DataSet).WriteXml(sw, XmlWriteMode.WriteSchema) Else CType(r.DataSource, DataTable).WriteXml(sw, XmlWriteMode.WriteSchema)
                Dim de = doc.CreateElement("DataSource")
                de.SetAttribute("Kind", r.DataSource.GetType().Name)
                de.AppendChild(doc.CreateCDataSection(sw.ToString()))
                root.AppendChild(de)
            End If
            doc.Save(stream)
        End Sub

        ' Controls of the report's own class that carry the same name and type are reused, so its fields stay live.
        Public Sub Load(r As XtraReport, stream As Stream)
            Dim doc As New XmlDocument With {.XmlResolver = Nothing}
            doc.Load(stream)
            Dim existing As New Dictionary(Of String, XRControl)(StringComparer.OrdinalIgnoreCase)
            For Each c In r.AllControls()
                If c.Name <> "" Then existing(c.Name) = c
            Next
            r.Controls.Clear() : r.DataBindings.Clear() : r.CalculatedFields.Clear() : r.Parameters.Clear()
            ReadControl(doc.DocumentElement, r, existing)
            For Each el In doc.DocumentElement.ChildNodes.OfType(Of XmlElement)()
                Select Case el.Name
                    Case "Watermark" : ReadProps(el, r.Watermark)
                    Case "CalculatedField"
                        Dim f As New CalculatedField : ReadProps(el, f) : r.CalculatedFields.Add(f)
                    Case "Parameter"
                        Dim p As New Parameter : ReadProps(el, p)
                        p.Type = If(Type.GetType(el.GetAttribute("ParameterType")), GetType(String))
                        If el.HasAttribute("Value") Then p.Value = Convert.ChangeType(el.GetAttribute("Value"), p.Type, Globalization.CultureInfo.InvariantCulture)
                        r.Parameters.Add(p)
                    Case "DataSource"
                        Dim sr As New StringReader(el.InnerText)
                        If el.GetAttribute("Kind") = "DataTable" Then
                            Dim t As New DataTable : t.ReadXml(sr) : r.DataSource = t
                        Else
                            Dim ds As New DataSet : ds.ReadXml(sr, XmlReadMode.ReadSchema) : r.DataSource = ds
                        End If
                End Select
            Next
        End Sub

        Private Sub ReadControl(el As XmlElement, c As XRControl, existing As Dictionary(Of String, XRControl))
            ReadProps(el, c)
            For Each child In el.ChildNodes.OfType(Of XmlElement)()
                If child.Name = "Binding" Then
                    c.DataBindings.Add(child.GetAttribute("PropertyName"), Nothing, child.GetAttribute("DataMember"), child.GetAttribute("FormatString"))
                ElseIf child.Name = "Control" Then
                    Dim tn = child.GetAttribute("Type")
                    Dim t = If(GetType(XRControl).Assembly.GetType(tn), Type.GetType(tn))
                    Dim sub1 As XRControl = Nothing
                    If existing.TryGetValue(child.GetAttribute("Name"), sub1) AndAlso sub1.GetType() Is t Then
                        sub1.Controls.Clear() : sub1.DataBindings.Clear()
                    Else
                        sub1 = CType(Activator.CreateInstance(t), XRControl)
                    End If
                    c.Controls.Add(sub1)
                    ReadControl(child, sub1, existing)
                End If
            Next
        End Sub
    End Module

End Namespace
