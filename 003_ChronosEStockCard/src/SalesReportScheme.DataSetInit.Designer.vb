Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1780956))) Is Nothing) Then
                Me.Tables.Add(New sales_order_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1780996))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781036))) Is Nothing) Then
                Me.Tables.Add(New sales_order_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781076))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781116))) Is Nothing) Then
                Me.Tables.Add(New sales_picking_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781160))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781204))) Is Nothing) Then
                Me.Tables.Add(New sales_picking_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781248))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781292))) Is Nothing) Then
                Me.Tables.Add(New sales_packing_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781336))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781380))) Is Nothing) Then
                Me.Tables.Add(New sales_packing_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781424))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781468))) Is Nothing) Then
                Me.Tables.Add(New sales_shipping_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781514))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781560))) Is Nothing) Then
                Me.Tables.Add(New sales_shipping_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781606))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781652))) Is Nothing) Then
                Me.Tables.Add(New sales_delivery_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781698))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781744))) Is Nothing) Then
                Me.Tables.Add(New sales_delivery_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781790))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781836))) Is Nothing) Then
                Me.Tables.Add(New sales_quote_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781876))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781916))) Is Nothing) Then
                Me.Tables.Add(New sales_quote_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1781956))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1781996))) Is Nothing) Then
                Me.Tables.Add(New sales_cash_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782034))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782072))) Is Nothing) Then
                Me.Tables.Add(New sales_cash_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782110))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782148))) Is Nothing) Then
                Me.Tables.Add(New sales_invoice_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782192))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782236))) Is Nothing) Then
                Me.Tables.Add(New sales_invoice_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782280))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782324))) Is Nothing) Then
                Me.Tables.Add(New sales_received_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782370))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782416))) Is Nothing) Then
                Me.Tables.Add(New sales_received_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782462))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782508))) Is Nothing) Then
                Me.Tables.Add(New sales_return_masterDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782550))))
            End If
            If (Not (ds.Tables(ProtectedStrings.StringTable.GetString(1782592))) Is Nothing) Then
                Me.Tables.Add(New sales_return_detailDataTable(ds.Tables(ProtectedStrings.StringTable.GetString(1782634))))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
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
        Me.tablesales_order_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782676)),sales_order_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_order_master) Is Nothing) Then
                Me.tablesales_order_master.InitVars
            End If
        End If
        Me.tablesales_order_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782716)),sales_order_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_order_detail) Is Nothing) Then
                Me.tablesales_order_detail.InitVars
            End If
        End If
        Me.tablesales_picking_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782756)),sales_picking_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_picking_master) Is Nothing) Then
                Me.tablesales_picking_master.InitVars
            End If
        End If
        Me.tablesales_picking_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782800)),sales_picking_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_picking_detail) Is Nothing) Then
                Me.tablesales_picking_detail.InitVars
            End If
        End If
        Me.tablesales_packing_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782844)),sales_packing_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_packing_detail) Is Nothing) Then
                Me.tablesales_packing_detail.InitVars
            End If
        End If
        Me.tablesales_packing_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782888)),sales_packing_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_packing_master) Is Nothing) Then
                Me.tablesales_packing_master.InitVars
            End If
        End If
        Me.tablesales_shipping_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782932)),sales_shipping_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_shipping_master) Is Nothing) Then
                Me.tablesales_shipping_master.InitVars
            End If
        End If
        Me.tablesales_shipping_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1782978)),sales_shipping_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_shipping_detail) Is Nothing) Then
                Me.tablesales_shipping_detail.InitVars
            End If
        End If
        Me.tablesales_delivery_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783024)),sales_delivery_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_delivery_master) Is Nothing) Then
                Me.tablesales_delivery_master.InitVars
            End If
        End If
        Me.tablesales_delivery_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783070)),sales_delivery_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_delivery_detail) Is Nothing) Then
                Me.tablesales_delivery_detail.InitVars
            End If
        End If
        Me.tablesales_quote_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783116)),sales_quote_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_quote_master) Is Nothing) Then
                Me.tablesales_quote_master.InitVars
            End If
        End If
        Me.tablesales_quote_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783156)),sales_quote_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_quote_detail) Is Nothing) Then
                Me.tablesales_quote_detail.InitVars
            End If
        End If
        Me.tablesales_cash_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783196)),sales_cash_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_cash_master) Is Nothing) Then
                Me.tablesales_cash_master.InitVars
            End If
        End If
        Me.tablesales_cash_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783234)),sales_cash_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_cash_detail) Is Nothing) Then
                Me.tablesales_cash_detail.InitVars
            End If
        End If
        Me.tablesales_invoice_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783272)),sales_invoice_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_invoice_master) Is Nothing) Then
                Me.tablesales_invoice_master.InitVars
            End If
        End If
        Me.tablesales_invoice_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783316)),sales_invoice_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_invoice_detail) Is Nothing) Then
                Me.tablesales_invoice_detail.InitVars
            End If
        End If
        Me.tablesales_received_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783360)),sales_received_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_received_master) Is Nothing) Then
                Me.tablesales_received_master.InitVars
            End If
        End If
        Me.tablesales_received_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783406)),sales_received_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_received_detail) Is Nothing) Then
                Me.tablesales_received_detail.InitVars
            End If
        End If
        Me.tablesales_return_master = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783452)),sales_return_masterDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_return_master) Is Nothing) Then
                Me.tablesales_return_master.InitVars
            End If
        End If
        Me.tablesales_return_detail = CType(Me.Tables(ProtectedStrings.StringTable.GetString(1783494)),sales_return_detailDataTable)
        If (initTable = true) Then
            If (Not (Me.tablesales_return_detail) Is Nothing) Then
                Me.tablesales_return_detail.InitVars
            End If
        End If
        Me.relationsales_order_master_sales_order_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1783536))
        Me.relationsales_picking_master_sales_picking_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1783614))
        Me.relationsales_packing_master_sales_packing_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1783700))
        Me.relationsales_shipping_master_sales_shipping_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1783786))
        Me.relationsales_delivery_master_sales_delivery_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1783876))
        Me.relationsales_quote_master_sales_quote_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1783966))
        Me.relationsales_cash_master_sales_cash_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1784044))
        Me.relationsales_invoice_master_sales_invoice_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1784118))
        Me.relationsales_received_master_sales_received_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1784204))
        Me.relationsales_return_master_sales_return_detail = Me.Relations(ProtectedStrings.StringTable.GetString(1784294))
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = ProtectedStrings.StringTable.GetString(1784376)
        Me.Prefix = ""
        Me.Namespace = ProtectedStrings.StringTable.GetString(1784414)
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablesales_order_master = New sales_order_masterDataTable()
        Me.Tables.Add(Me.tablesales_order_master)
        Me.tablesales_order_detail = New sales_order_detailDataTable()
        Me.Tables.Add(Me.tablesales_order_detail)
        Me.tablesales_picking_master = New sales_picking_masterDataTable()
        Me.Tables.Add(Me.tablesales_picking_master)
        Me.tablesales_picking_detail = New sales_picking_detailDataTable()
        Me.Tables.Add(Me.tablesales_picking_detail)
        Me.tablesales_packing_detail = New sales_packing_detailDataTable()
        Me.Tables.Add(Me.tablesales_packing_detail)
        Me.tablesales_packing_master = New sales_packing_masterDataTable()
        Me.Tables.Add(Me.tablesales_packing_master)
        Me.tablesales_shipping_master = New sales_shipping_masterDataTable()
        Me.Tables.Add(Me.tablesales_shipping_master)
        Me.tablesales_shipping_detail = New sales_shipping_detailDataTable()
        Me.Tables.Add(Me.tablesales_shipping_detail)
        Me.tablesales_delivery_master = New sales_delivery_masterDataTable()
        Me.Tables.Add(Me.tablesales_delivery_master)
        Me.tablesales_delivery_detail = New sales_delivery_detailDataTable()
        Me.Tables.Add(Me.tablesales_delivery_detail)
        Me.tablesales_quote_master = New sales_quote_masterDataTable()
        Me.Tables.Add(Me.tablesales_quote_master)
        Me.tablesales_quote_detail = New sales_quote_detailDataTable()
        Me.Tables.Add(Me.tablesales_quote_detail)
        Me.tablesales_cash_master = New sales_cash_masterDataTable()
        Me.Tables.Add(Me.tablesales_cash_master)
        Me.tablesales_cash_detail = New sales_cash_detailDataTable()
        Me.Tables.Add(Me.tablesales_cash_detail)
        Me.tablesales_invoice_master = New sales_invoice_masterDataTable()
        Me.Tables.Add(Me.tablesales_invoice_master)
        Me.tablesales_invoice_detail = New sales_invoice_detailDataTable()
        Me.Tables.Add(Me.tablesales_invoice_detail)
        Me.tablesales_received_master = New sales_received_masterDataTable()
        Me.Tables.Add(Me.tablesales_received_master)
        Me.tablesales_received_detail = New sales_received_detailDataTable()
        Me.Tables.Add(Me.tablesales_received_detail)
        Me.tablesales_return_master = New sales_return_masterDataTable()
        Me.Tables.Add(Me.tablesales_return_master)
        Me.tablesales_return_detail = New sales_return_detailDataTable()
        Me.Tables.Add(Me.tablesales_return_detail)
        Me.relationsales_order_master_sales_order_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1784498), New Global.System.Data.DataColumn() {Me.tablesales_order_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_order_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_order_master_sales_order_detail)
        Me.relationsales_picking_master_sales_picking_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1784576), New Global.System.Data.DataColumn() {Me.tablesales_picking_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_picking_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_picking_master_sales_picking_detail)
        Me.relationsales_packing_master_sales_packing_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1784662), New Global.System.Data.DataColumn() {Me.tablesales_packing_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_packing_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_packing_master_sales_packing_detail)
        Me.relationsales_shipping_master_sales_shipping_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1784748), New Global.System.Data.DataColumn() {Me.tablesales_shipping_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_shipping_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_shipping_master_sales_shipping_detail)
        Me.relationsales_delivery_master_sales_delivery_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1784838), New Global.System.Data.DataColumn() {Me.tablesales_delivery_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_delivery_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_delivery_master_sales_delivery_detail)
        Me.relationsales_quote_master_sales_quote_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1784928), New Global.System.Data.DataColumn() {Me.tablesales_quote_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_quote_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_quote_master_sales_quote_detail)
        Me.relationsales_cash_master_sales_cash_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1785006), New Global.System.Data.DataColumn() {Me.tablesales_cash_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_cash_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_cash_master_sales_cash_detail)
        Me.relationsales_invoice_master_sales_invoice_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1785080), New Global.System.Data.DataColumn() {Me.tablesales_invoice_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_invoice_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_invoice_master_sales_invoice_detail)
        Me.relationsales_received_master_sales_received_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1785166), New Global.System.Data.DataColumn() {Me.tablesales_received_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_received_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_received_master_sales_received_detail)
        Me.relationsales_return_master_sales_return_detail = New Global.System.Data.DataRelation(ProtectedStrings.StringTable.GetString(1785256), New Global.System.Data.DataColumn() {Me.tablesales_return_master.rev_txn_noColumn}, New Global.System.Data.DataColumn() {Me.tablesales_return_detail.rev_txn_noColumn}, false)
        Me.Relations.Add(Me.relationsales_return_master_sales_return_detail)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_order_master() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_order_detail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_picking_master() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_picking_detail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_packing_detail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_packing_master() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializesales_shipping_master() As Boolean
        Return false
    End Function
    
End Class
