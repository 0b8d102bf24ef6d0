'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Report"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Private tablepurchase_order_detail As purchase_order_detailDataTable
    
    Private tablepurchase_order_master As purchase_order_masterDataTable
    
    Private tablegoods_return_master As goods_return_masterDataTable
    
    Private tablegoods_return_detail As goods_return_detailDataTable
    
    Private tablegoods_receiving_master As goods_receiving_masterDataTable
    
    Private tablegoods_receiving_detail As goods_receiving_detailDataTable
    
    Private tablepurchase_payment_master As purchase_payment_masterDataTable
    
    Private tablepurchase_bill_master As purchase_bill_masterDataTable
    
    Private tablepurchase_bill_detail As purchase_bill_detailDataTable
    
    Private tablepurchase_payment_detail As purchase_payment_detailDataTable
    
    Private relationpurchase_order_master_purchase_order_detail As Global.System.Data.DataRelation
    
    Private relationgoods_return_master_goods_return_detail As Global.System.Data.DataRelation
    
    Private relationgoods_receiving_master_goods_receiving_detail As Global.System.Data.DataRelation
    
    Private relationpurchase_payment_master_purchase_payment_detail As Global.System.Data.DataRelation
    
    Private relationpurchase_bill_master_purchase_bill_detail As Global.System.Data.DataRelation
    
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
        Dim strSchema As String = CStr(info.GetValue("XmlSchema", GetType(String)))
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("purchase_order_detail")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_order_detailDataTable(ds.Tables("purchase_order_detail")))
            End If
            If (Not (ds.Tables("purchase_order_master")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_order_masterDataTable(ds.Tables("purchase_order_master")))
            End If
            If (Not (ds.Tables("goods_return_master")) Is Nothing) Then
                MyBase.Tables.Add(New goods_return_masterDataTable(ds.Tables("goods_return_master")))
            End If
            If (Not (ds.Tables("goods_return_detail")) Is Nothing) Then
                MyBase.Tables.Add(New goods_return_detailDataTable(ds.Tables("goods_return_detail")))
            End If
            If (Not (ds.Tables("goods_receiving_master")) Is Nothing) Then
                MyBase.Tables.Add(New goods_receiving_masterDataTable(ds.Tables("goods_receiving_master")))
            End If
            If (Not (ds.Tables("goods_receiving_detail")) Is Nothing) Then
                MyBase.Tables.Add(New goods_receiving_detailDataTable(ds.Tables("goods_receiving_detail")))
            End If
            If (Not (ds.Tables("purchase_payment_master")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_payment_masterDataTable(ds.Tables("purchase_payment_master")))
            End If
            If (Not (ds.Tables("purchase_bill_master")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_bill_masterDataTable(ds.Tables("purchase_bill_master")))
            End If
            If (Not (ds.Tables("purchase_bill_detail")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_bill_detailDataTable(ds.Tables("purchase_bill_detail")))
            End If
            If (Not (ds.Tables("purchase_payment_detail")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_payment_detailDataTable(ds.Tables("purchase_payment_detail")))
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
    Public ReadOnly Property purchase_order_detail() As purchase_order_detailDataTable
        Get
            Return Me.tablepurchase_order_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property purchase_order_master() As purchase_order_masterDataTable
        Get
            Return Me.tablepurchase_order_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property goods_return_master() As goods_return_masterDataTable
        Get
            Return Me.tablegoods_return_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property goods_return_detail() As goods_return_detailDataTable
        Get
            Return Me.tablegoods_return_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property goods_receiving_master() As goods_receiving_masterDataTable
        Get
            Return Me.tablegoods_receiving_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property goods_receiving_detail() As goods_receiving_detailDataTable
        Get
            Return Me.tablegoods_receiving_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property purchase_payment_master() As purchase_payment_masterDataTable
        Get
            Return Me.tablepurchase_payment_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property purchase_bill_master() As purchase_bill_masterDataTable
        Get
            Return Me.tablepurchase_bill_master
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property purchase_bill_detail() As purchase_bill_detailDataTable
        Get
            Return Me.tablepurchase_bill_detail
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property purchase_payment_detail() As purchase_payment_detailDataTable
        Get
            Return Me.tablepurchase_payment_detail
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
        Dim cln As Report = CType(MyBase.Clone,Report)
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("purchase_order_detail")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_order_detailDataTable(ds.Tables("purchase_order_detail")))
            End If
            If (Not (ds.Tables("purchase_order_master")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_order_masterDataTable(ds.Tables("purchase_order_master")))
            End If
            If (Not (ds.Tables("goods_return_master")) Is Nothing) Then
                MyBase.Tables.Add(New goods_return_masterDataTable(ds.Tables("goods_return_master")))
            End If
            If (Not (ds.Tables("goods_return_detail")) Is Nothing) Then
                MyBase.Tables.Add(New goods_return_detailDataTable(ds.Tables("goods_return_detail")))
            End If
            If (Not (ds.Tables("goods_receiving_master")) Is Nothing) Then
                MyBase.Tables.Add(New goods_receiving_masterDataTable(ds.Tables("goods_receiving_master")))
            End If
            If (Not (ds.Tables("goods_receiving_detail")) Is Nothing) Then
                MyBase.Tables.Add(New goods_receiving_detailDataTable(ds.Tables("goods_receiving_detail")))
            End If
            If (Not (ds.Tables("purchase_payment_master")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_payment_masterDataTable(ds.Tables("purchase_payment_master")))
            End If
            If (Not (ds.Tables("purchase_bill_master")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_bill_masterDataTable(ds.Tables("purchase_bill_master")))
            End If
            If (Not (ds.Tables("purchase_bill_detail")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_bill_detailDataTable(ds.Tables("purchase_bill_detail")))
            End If
            If (Not (ds.Tables("purchase_payment_detail")) Is Nothing) Then
                MyBase.Tables.Add(New purchase_payment_detailDataTable(ds.Tables("purchase_payment_detail")))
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
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablepurchase_order_detail = CType(MyBase.Tables("purchase_order_detail"),purchase_order_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepurchase_order_detail) Is Nothing) Then
                Me.tablepurchase_order_detail.InitVars
            End If
        End If
        Me.tablepurchase_order_master = CType(MyBase.Tables("purchase_order_master"),purchase_order_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepurchase_order_master) Is Nothing) Then
                Me.tablepurchase_order_master.InitVars
            End If
        End If
        Me.tablegoods_return_master = CType(MyBase.Tables("goods_return_master"),goods_return_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablegoods_return_master) Is Nothing) Then
                Me.tablegoods_return_master.InitVars
            End If
        End If
        Me.tablegoods_return_detail = CType(MyBase.Tables("goods_return_detail"),goods_return_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablegoods_return_detail) Is Nothing) Then
                Me.tablegoods_return_detail.InitVars
            End If
        End If
        Me.tablegoods_receiving_master = CType(MyBase.Tables("goods_receiving_master"),goods_receiving_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablegoods_receiving_master) Is Nothing) Then
                Me.tablegoods_receiving_master.InitVars
            End If
        End If
        Me.tablegoods_receiving_detail = CType(MyBase.Tables("goods_receiving_detail"),goods_receiving_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablegoods_receiving_detail) Is Nothing) Then
                Me.tablegoods_receiving_detail.InitVars
            End If
        End If
        Me.tablepurchase_payment_master = CType(MyBase.Tables("purchase_payment_master"),purchase_payment_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepurchase_payment_master) Is Nothing) Then
                Me.tablepurchase_payment_master.InitVars
            End If
        End If
        Me.tablepurchase_bill_master = CType(MyBase.Tables("purchase_bill_master"),purchase_bill_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepurchase_bill_master) Is Nothing) Then
                Me.tablepurchase_bill_master.InitVars
            End If
        End If
        Me.tablepurchase_bill_detail = CType(MyBase.Tables("purchase_bill_detail"),purchase_bill_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepurchase_bill_detail) Is Nothing) Then
                Me.tablepurchase_bill_detail.InitVars
            End If
        End If
        Me.tablepurchase_payment_detail = CType(MyBase.Tables("purchase_payment_detail"),purchase_payment_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepurchase_payment_detail) Is Nothing) Then
                Me.tablepurchase_payment_detail.InitVars
            End If
        End If
        Me.relationpurchase_order_master_purchase_order_detail = Me.Relations("purchase_order_master_purchase_order_detail")
        Me.relationgoods_return_master_goods_return_detail = Me.Relations("goods_return_master_goods_return_detail")
        Me.relationgoods_receiving_master_goods_receiving_detail = Me.Relations("goods_receiving_master_goods_receiving_detail")
        Me.relationpurchase_payment_master_purchase_payment_detail = Me.Relations("purchase_payment_master_purchase_payment_detail")
        Me.relationpurchase_bill_master_purchase_bill_detail = Me.Relations("purchase_bill_master_purchase_bill_detail")
    End Sub
    
End Class
