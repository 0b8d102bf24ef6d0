''' <summary>
''' Where the master-data screens keep a user's layout of a layout control: one XML file per
''' screen part, user and company in the user's application data folder. The screens call it
''' under their own names (saveCustomizedLayout, saveLayoutcontrolColumn, ...).
''' </summary>
Friend NotInheritable Class MasterDataLayout

    Private Sub New()
    End Sub

    Private Shared Function LayoutFile(ByVal key As String, ByVal userID As Object, ByVal company As Object) As String
        Return IO.Path.Combine(Application.LocalUserAppDataPath, key & "_" & Convert.ToString(userID) & "_" & Convert.ToString(company) & ".xml")
    End Function

    Public Shared Sub Save(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As Object, ByVal company As Object)
        layout.SaveLayoutToXml(LayoutFile(key, userID, company))
    End Sub

    ''' <summary>Puts back the kept layout; False when there is none.</summary>
    Public Shared Function Load(ByVal layout As DevExpress.XtraLayout.LayoutControl, ByVal key As String, ByVal userID As Object, ByVal company As Object) As Boolean
        Dim file As String = LayoutFile(key, userID, company)
        If Not IO.File.Exists(file) Then Return False
        layout.RestoreLayoutFromXml(file)
        Return True
    End Function

    ''' <summary>Keeps a grid view's columns (shown, position, width).</summary>
    Public Shared Sub SaveGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object)
        Dim root As New System.Xml.Linq.XElement("Grid")
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In view.Columns
            root.Add(New System.Xml.Linq.XElement("Column", New System.Xml.Linq.XAttribute("FieldName", col.FieldName),
                New System.Xml.Linq.XAttribute("Visible", col.Visible), New System.Xml.Linq.XAttribute("VisibleIndex", col.VisibleIndex),
                New System.Xml.Linq.XAttribute("Width", col.Width)))
        Next
        root.Save(LayoutFile(key, userID, company))
    End Sub

    ''' <summary>Puts back a grid view's kept columns; False when none were kept.</summary>
    Public Shared Function LoadGrid(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As String, ByVal userID As Object, ByVal company As Object) As Boolean
        Dim file As String = LayoutFile(key, userID, company)
        If Not IO.File.Exists(file) Then Return False
        For Each x As System.Xml.Linq.XElement In System.Xml.Linq.XElement.Load(file).Elements("Column")
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = view.Columns.ColumnByFieldName(CStr(x.Attribute("FieldName")))
            If col Is Nothing Then Continue For
            col.Visible = CBool(x.Attribute("Visible"))
            col.VisibleIndex = CInt(x.Attribute("VisibleIndex"))
            col.Width = CInt(x.Attribute("Width"))
        Next
        Return True
    End Function

End Class
