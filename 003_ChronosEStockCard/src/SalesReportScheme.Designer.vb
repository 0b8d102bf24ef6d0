Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SalesReportScheme"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Private tablesales_order_master As sales_order_masterDataTable
    
    Private tablesales_order_detail As sales_order_detailDataTable
    
    Private tablesales_picking_master As sales_picking_masterDataTable
    
    Private tablesales_picking_detail As sales_picking_detailDataTable
    
    Private tablesales_packing_detail As sales_packing_detailDataTable
    
    Private tablesales_packing_master As sales_packing_masterDataTable
    
    Private tablesales_shipping_master As sales_shipping_masterDataTable
    
    Private tablesales_shipping_detail As sales_shipping_detailDataTable
    
    Private tablesales_delivery_master As sales_delivery_masterDataTable
    
    Private tablesales_delivery_detail As sales_delivery_detailDataTable
    
    Private tablesales_quote_master As sales_quote_masterDataTable
    
    Private tablesales_quote_detail As sales_quote_detailDataTable
    
    Private tablesales_cash_master As sales_cash_masterDataTable
    
    Private tablesales_cash_detail As sales_cash_detailDataTable
    
    Private tablesales_invoice_master As sales_invoice_masterDataTable
    
    Private tablesales_invoice_detail As sales_invoice_detailDataTable
    
    Private tablesales_received_master As sales_received_masterDataTable
    
    Private tablesales_received_detail As sales_received_detailDataTable
    
    Private tablesales_return_master As sales_return_masterDataTable
    
    Private tablesales_return_detail As sales_return_detailDataTable
    
    Private relationsales_order_master_sales_order_detail As Global.System.Data.DataRelation
    
    Private relationsales_picking_master_sales_picking_detail As Global.System.Data.DataRelation
    
    Private relationsales_packing_master_sales_packing_detail As Global.System.Data.DataRelation
    
    Private relationsales_shipping_master_sales_shipping_detail As Global.System.Data.DataRelation
    
    Private relationsales_delivery_master_sales_delivery_detail As Global.System.Data.DataRelation
    
    Private relationsales_quote_master_sales_quote_detail As Global.System.Data.DataRelation
    
    Private relationsales_cash_master_sales_cash_detail As Global.System.Data.DataRelation
    
    Private relationsales_invoice_master_sales_invoice_detail As Global.System.Data.DataRelation
    
    Private relationsales_received_master_sales_received_detail As Global.System.Data.DataRelation
    
    Private relationsales_return_master_sales_return_detail As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("sales_order_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_order_masterDataTable(ds.Tables("sales_order_master")))
            End If
            If (Not (ds.Tables("sales_order_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_order_detailDataTable(ds.Tables("sales_order_detail")))
            End If
            If (Not (ds.Tables("sales_picking_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_picking_masterDataTable(ds.Tables("sales_picking_master")))
            End If
            If (Not (ds.Tables("sales_picking_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_picking_detailDataTable(ds.Tables("sales_picking_detail")))
            End If
            If (Not (ds.Tables("sales_packing_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_packing_detailDataTable(ds.Tables("sales_packing_detail")))
            End If
            If (Not (ds.Tables("sales_packing_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_packing_masterDataTable(ds.Tables("sales_packing_master")))
            End If
            If (Not (ds.Tables("sales_shipping_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_shipping_masterDataTable(ds.Tables("sales_shipping_master")))
            End If
            If (Not (ds.Tables("sales_shipping_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_shipping_detailDataTable(ds.Tables("sales_shipping_detail")))
            End If
            If (Not (ds.Tables("sales_delivery_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_delivery_masterDataTable(ds.Tables("sales_delivery_master")))
            End If
            If (Not (ds.Tables("sales_delivery_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_delivery_detailDataTable(ds.Tables("sales_delivery_detail")))
            End If
            If (Not (ds.Tables("sales_quote_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_quote_masterDataTable(ds.Tables("sales_quote_master")))
            End If
            If (Not (ds.Tables("sales_quote_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_quote_detailDataTable(ds.Tables("sales_quote_detail")))
            End If
            If (Not (ds.Tables("sales_cash_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_cash_masterDataTable(ds.Tables("sales_cash_master")))
            End If
            If (Not (ds.Tables("sales_cash_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_cash_detailDataTable(ds.Tables("sales_cash_detail")))
            End If
            If (Not (ds.Tables("sales_invoice_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_invoice_masterDataTable(ds.Tables("sales_invoice_master")))
            End If
            If (Not (ds.Tables("sales_invoice_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_invoice_detailDataTable(ds.Tables("sales_invoice_detail")))
            End If
            If (Not (ds.Tables("sales_received_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_received_masterDataTable(ds.Tables("sales_received_master")))
            End If
            If (Not (ds.Tables("sales_received_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_received_detailDataTable(ds.Tables("sales_received_detail")))
            End If
            If (Not (ds.Tables("sales_return_master")) Is Nothing) Then
                MyBase.Tables.Add(New sales_return_masterDataTable(ds.Tables("sales_return_master")))
            End If
            If (Not (ds.Tables("sales_return_detail")) Is Nothing) Then
                MyBase.Tables.Add(New sales_return_detailDataTable(ds.Tables("sales_return_detail")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_order_master() As sales_order_masterDataTable
        Get
            Return Me.tablesales_order_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_order_detail() As sales_order_detailDataTable
        Get
            Return Me.tablesales_order_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_picking_master() As sales_picking_masterDataTable
        Get
            Return Me.tablesales_picking_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_picking_detail() As sales_picking_detailDataTable
        Get
            Return Me.tablesales_picking_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_packing_detail() As sales_packing_detailDataTable
        Get
            Return Me.tablesales_packing_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_packing_master() As sales_packing_masterDataTable
        Get
            Return Me.tablesales_packing_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_shipping_master() As sales_shipping_masterDataTable
        Get
            Return Me.tablesales_shipping_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_shipping_detail() As sales_shipping_detailDataTable
        Get
            Return Me.tablesales_shipping_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_delivery_master() As sales_delivery_masterDataTable
        Get
            Return Me.tablesales_delivery_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_delivery_detail() As sales_delivery_detailDataTable
        Get
            Return Me.tablesales_delivery_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_quote_master() As sales_quote_masterDataTable
        Get
            Return Me.tablesales_quote_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_quote_detail() As sales_quote_detailDataTable
        Get
            Return Me.tablesales_quote_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_cash_master() As sales_cash_masterDataTable
        Get
            Return Me.tablesales_cash_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_cash_detail() As sales_cash_detailDataTable
        Get
            Return Me.tablesales_cash_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_invoice_master() As sales_invoice_masterDataTable
        Get
            Return Me.tablesales_invoice_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_invoice_detail() As sales_invoice_detailDataTable
        Get
            Return Me.tablesales_invoice_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_received_master() As sales_received_masterDataTable
        Get
            Return Me.tablesales_received_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_received_detail() As sales_received_detailDataTable
        Get
            Return Me.tablesales_received_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_return_master() As sales_return_masterDataTable
        Get
            Return Me.tablesales_return_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property sales_return_detail() As sales_return_detailDataTable
        Get
            Return Me.tablesales_return_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SalesReportScheme = CType(MyBase.Clone,SalesReportScheme)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
End Class
