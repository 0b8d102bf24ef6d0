Imports System.IO

''' <summary>
''' The layouts the alert and label screens keep per user and company (their save/restore calls:
''' layout controls, grid columns, dock panels): one file each under the user's local application
''' data, named after the screen's key, the user and the company.
''' </summary>
Public NotInheritable Class UserLayoutFile

    Private Sub New()
    End Sub

    ''' <summary>The file of one layout.</summary>
    Public Shared Function FilePath(ByVal key As String, ByVal userID As Object, ByVal company As Object) As String
        Dim name As String = String.Format("{0}_{1}_{2}.xml", company, userID, key)
        For Each c As Char In Path.GetInvalidFileNameChars
            name = name.Replace(c, "_"c)
        Next
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), _
                            My.Application.Info.CompanyName, My.Application.Info.ProductName, "Layout", name)
    End Function

    ''' <summary>
    ''' Writes the layout: a layout control its own XML, a grid view the order, width and visibility
    ''' of its columns, a dock panel its size. Other objects are not kept.
    ''' </summary>
    Public Shared Sub Save(ByVal target As Object, ByVal key As String, ByVal userID As Object, ByVal company As Object)
        If target Is Nothing Then Exit Sub
        Dim file As String = FilePath(key, userID, company)
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            If TypeOf target Is DevExpress.XtraLayout.LayoutControl Then
                CType(target, DevExpress.XtraLayout.LayoutControl).SaveLayoutToXml(file)
            ElseIf TypeOf target Is DevExpress.XtraGrid.Views.Grid.GridView Then
                Dim lines As New List(Of String)
                For Each col As DevExpress.XtraGrid.Columns.GridColumn In CType(target, DevExpress.XtraGrid.Views.Grid.GridView).Columns
                    lines.Add(String.Join(vbTab, col.FieldName, col.VisibleIndex.ToString, col.Width.ToString, col.Visible.ToString))
                Next
                IO.File.WriteAllLines(file, lines.ToArray)
            ElseIf TypeOf target Is Control Then
                IO.File.WriteAllText(file, CType(target, Control).Width & vbTab & CType(target, Control).Height)
            End If
        Catch ex As IOException
        Catch ex As UnauthorizedAccessException
        End Try
    End Sub

    ''' <summary>
    ''' Applies the layout saved by Save. True when one was saved for this key, user and company.
    ''' </summary>
    Public Shared Function Restore(ByVal target As Object, ByVal key As String, ByVal userID As Object, ByVal company As Object) As Boolean
        If target Is Nothing Then Return False
        Dim file As String = FilePath(key, userID, company)
        If Not IO.File.Exists(file) Then Return False
        Try
            If TypeOf target Is DevExpress.XtraLayout.LayoutControl Then
                CType(target, DevExpress.XtraLayout.LayoutControl).RestoreLayoutFromXml(file)
            ElseIf TypeOf target Is DevExpress.XtraGrid.Views.Grid.GridView Then
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(target, DevExpress.XtraGrid.Views.Grid.GridView)
                For Each line As String In IO.File.ReadAllLines(file)
                    Dim parts() As String = line.Split(CChar(vbTab))
                    If parts.Length < 4 Then Continue For
                    Dim col As DevExpress.XtraGrid.Columns.GridColumn = view.Columns(parts(0))
                    If col Is Nothing Then Continue For
                    col.Visible = CBool(parts(3))
                    col.VisibleIndex = CInt(parts(1))
                    col.Width = CInt(parts(2))
                Next
            ElseIf TypeOf target Is Control Then
                Dim parts() As String = IO.File.ReadAllText(file).Split(CChar(vbTab))
                If parts.Length = 2 Then CType(target, Control).Size = New Size(CInt(parts(0)), CInt(parts(1)))
            End If
            Return True
        Catch ex As IOException
            Return False
        Catch ex As FormatException
            Return False
        Catch ex As InvalidCastException
            Return False
        End Try
    End Function

End Class
