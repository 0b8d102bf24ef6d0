Imports System.Data
Imports System.IO
Imports Chronos.EStockCard
Imports DevExpress.XtraReports.UI

' Printing a document: the preview renames the fetched master/detail tables to the names
' designer layouts bind to, binds them to the document's template with the company heading, and
' rebinds calculated fields by suffix; a layout saved in the designer loads over a template.
Public Class DocumentsTests

    ''' <summary>A sales order as GetTableForReportPreview returns it: master, then its lines.</summary>
    Private Shared Function SalesOrderData() As DataSet
        Dim ds As New DataSet
        Dim m = ds.Tables.Add("SO_Detail")
        m.Columns.Add("so_no") : m.Columns.Add("cust_name")
        m.Rows.Add("SO-0001", "Acme")
        Dim d = ds.Tables.Add("SO_DetailDetail")
        d.Columns.Add("item_code") : d.Columns.Add("qty", GetType(Double))
        d.Rows.Add("BOLT", 4.0) : d.Rows.Add("NUT", 8.0)
        Return ds
    End Function

    Private Shared Function Company() As DataSet
        Dim ds As New DataSet
        Dim t = ds.Tables.Add("Company")
        For Each c In {"CompanyName", "Telephone", "Fax", "Address", "Address2", "Address3", "Address4", "Postal", "City", "State", "Region"}
            t.Columns.Add(c)
        Next
        t.Rows.Add("Chronos Test", "111", "222", "1 Road", "", "", "", "10110", "Bangkok", "", "")
        Return ds
    End Function

    <Fact>
    Public Sub SalesOrderPrintsItsCompanyOrderAndLines()
        Dim ds = SalesOrderData()
        Dim preview As New clsPreviewSetting
        preview.RenameReportDataToMatchDesignName(ds, clsPreviewSetting.ReportTypeEnum.SalesOrder)
        Assert.Equal({"SalesOrder_Detail", "SalesOrder_DetailDetail"}, ds.Tables.Cast(Of DataTable).Select(Function(t) t.TableName).ToArray())

        ' Bound as ConstructSalesOrderReport binds it.
        Dim rpt As New XtraRptSalesOrder
        Common.ShowCompanyInfoOnReport(rpt, Company())
        rpt.DataSource = ds
        rpt.DataMember = ds.Tables(0).TableName
        Dim lines = rpt.Bands.OfType(Of DetailReportBand)().Single()
        lines.DataSource = ds.Tables(1)
        lines.DataMember = ds.Tables(1).TableName
        Dim text = String.Join(vbLf, rpt.CreateDocument().Select(Function(l) String.Join("|", l)))

        Assert.Contains("Chronos Test", text)
        Assert.Contains("1 Road,10110,Bangkok", text)
        Assert.Contains("Sales Order", text)
        Assert.Contains("So No|SO-0001", text)
        Assert.Contains("BOLT", text)
        Assert.True(text.IndexOf("BOLT") < text.IndexOf("NUT"))
    End Sub

    ' Master fields ("_Detail") go to the master table, line fields ("_DetailDetail") to the lines,
    ' others keep the source their layout gave them.
    <Fact>
    Public Sub CalculatedFieldsFollowTheirTablesSuffix()
        Dim ds = SalesOrderData()
        Dim own As New DataTable("Own")
        Dim fields As New CalculatedFieldCollection
        fields.Add(New CalculatedField With {.Name = "total", .DataMember = "SalesOrder_Detail"})
        fields.Add(New CalculatedField With {.Name = "line", .DataMember = "SalesOrder_DetailDetail"})
        fields.Add(New CalculatedField With {.Name = "other", .DataMember = "Other", .DataSource = own})
        Dim preview As New clsPreviewSetting
        preview.ReinitCalculatedFied(fields, ds)
        Assert.Same(ds.Tables(0), fields(0).DataSource)
        Assert.Same(ds.Tables(1), fields(1).DataSource)
        Assert.Same(own, fields(2).DataSource)
    End Sub

    ' A layout changed in the designer and saved keeps the template's fields live when loaded back,
    ' so the preview still fills the company heading of a stored layout.
    <Fact>
    Public Sub SavedLayoutLoadsOverTheTemplate()
        Dim designed As New XtraRptPurchaseOrder
        designed.Bands.OfType(Of PageHeaderBand)().Single().Controls("XrLabelTitle").Text = "PO (our design)"
        Dim stored As New MemoryStream
        designed.SaveLayout(stored)

        Dim rpt As New XtraRptPurchaseOrder
        rpt.LoadLayout(New MemoryStream(stored.ToArray()))
        Common.ShowCompanyInfoOnReport(rpt, Company())
        Dim text = String.Join(vbLf, rpt.CreateDocument().Select(Function(l) String.Join("|", l)))
        Assert.Contains("PO (our design)", text)
        Assert.Contains("Chronos Test", text)
    End Sub

End Class
