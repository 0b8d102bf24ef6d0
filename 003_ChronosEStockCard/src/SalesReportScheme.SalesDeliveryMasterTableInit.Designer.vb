Partial Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_delivery_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_delivery_masterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnrev_txn_no = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802982), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_txn_no)
            Me.columnrev_doc_no = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1802996), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_doc_no)
            Me.columnremark = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803020), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnremark)
            Me.columnrev_resident_id = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803046), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_resident_id)
            Me.columnrev_txn_date = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803062), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_txn_date)
            Me.columncustomer_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803090), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columncustomer_code)
            Me.columncustomer_name = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803118), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columncustomer_name)
            Me.columnrev_doc_date = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803148), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_doc_date)
            Me.columnrev_status = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803186), GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_status)
            Me.columnrev_reference = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803216), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_reference)
            Me.columnissue_branch_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803238), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnissue_branch_code)
            Me.columnissue_branch_desc = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803260), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnissue_branch_desc)
            Me.columnowner_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803278), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnowner_code)
            Me.columnowner_name = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803296), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnowner_name)
            Me.columnbill_to__address1 = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803306), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnbill_to__address1)
            Me.columnbill_to__address2 = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803316), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnbill_to__address2)
            Me.columnbill_to__address3 = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803340), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnbill_to__address3)
            Me.columnbill_to__address4 = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803360), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnbill_to__address4)
            Me.columnown__address1 = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803382), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnown__address1)
            Me.columnown__address2 = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803402), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnown__address2)
            Me.columnrev_cancelled = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803420), GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_cancelled)
            Me.columnrev_doc_seq = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803444), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrev_doc_seq)
            Me.columncanceled_reason = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803468), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columncanceled_reason)
            Me.columnto_branch_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803484), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnto_branch_code)
            Me.columnto_branch_desc = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803514), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnto_branch_desc)
            Me.columnxxxto_branch_resident_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803542), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxto_branch_resident_code)
            Me.columnxxxto_branch_resident_desc__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803570), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxto_branch_resident_desc__UI_PROPERTY_NAME)
            Me.columnfrom_branch_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803598), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnfrom_branch_code)
            Me.columnfrom_branch_desc = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803626), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnfrom_branch_desc)
            Me.columnxxxfrom_branch_resident_code = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803654), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxfrom_branch_resident_code)
            Me.columnxxxfrom_resident_desc__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803682), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxfrom_resident_desc__UI_PROPERTY_NAME)
            Me.columnxxxbill_to_address__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803710), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxbill_to_address__UI_PROPERTY_NAME)
            Me.columnxxxdoc_date__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803738), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxdoc_date__UI_PROPERTY_NAME)
            Me.columnxxxcanceled_date__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803766), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxcanceled_date__UI_PROPERTY_NAME)
            Me.columnxxxtotal_amount__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803796), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxtotal_amount__UI_PROPERTY_NAME)
            Me.columnxxxtotal_qty__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803826), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxtotal_qty__UI_PROPERTY_NAME)
            Me.columnxxxtotal_base_qty__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803856), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxtotal_base_qty__UI_PROPERTY_NAME)
            Me.columnxxxbalance_qty__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803886), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxbalance_qty__UI_PROPERTY_NAME)
            Me.columnxxxdoc_ref__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803916), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxdoc_ref__UI_PROPERTY_NAME)
            Me.columnxxxexp_date__UI_PROPERTY_NAME = New Global.System.Data.DataColumn(Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803946), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnxxxexp_date__UI_PROPERTY_NAME)
            Me.columnrev_txn_no.Caption = Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803976)
            Me.columnremark.MaxLength = 50
            Me.columnrev_resident_id.Caption = Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1803998)
            Me.columncustomer_code.MaxLength = 50
            Me.columncustomer_name.MaxLength = 50
            Me.columnrev_reference.MaxLength = 50
            Me.columnissue_branch_code.MaxLength = Integer.MaxValue
            Me.columnissue_branch_desc.MaxLength = Integer.MaxValue
            Me.columnowner_code.MaxLength = 50
            Me.columnowner_name.MaxLength = 50
            Me.columnbill_to__address1.MaxLength = 50
            Me.columnbill_to__address2.MaxLength = 50
            Me.columnbill_to__address3.MaxLength = 50
            Me.columnbill_to__address4.MaxLength = 50
            Me.columnown__address1.MaxLength = 50
            Me.columnown__address2.MaxLength = Integer.MaxValue
            Me.columncanceled_reason.MaxLength = Integer.MaxValue
            Me.columnto_branch_code.MaxLength = Integer.MaxValue
            Me.columnto_branch_desc.MaxLength = 90
            Me.columnxxxto_branch_resident_code.MaxLength = 90
            Me.columnxxxto_branch_resident_desc__UI_PROPERTY_NAME.MaxLength = 90
            Me.columnfrom_branch_code.MaxLength = 90
            Me.columnfrom_branch_desc.MaxLength = 90
            Me.columnxxxfrom_branch_resident_code.MaxLength = 90
            Me.columnxxxfrom_resident_desc__UI_PROPERTY_NAME.MaxLength = 90
            Me.columnxxxbill_to_address__UI_PROPERTY_NAME.MaxLength = 90
            Me.columnxxxdoc_ref__UI_PROPERTY_NAME.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_delivery_masterRow() As sales_delivery_masterRow
            Return CType(Me.NewRow,sales_delivery_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_delivery_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_delivery_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent sales_delivery_masterRowChanged(Me, New sales_delivery_masterRowChangeEvent(CType(e.Row,sales_delivery_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent sales_delivery_masterRowChanging(Me, New sales_delivery_masterRowChangeEvent(CType(e.Row,sales_delivery_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent sales_delivery_masterRowDeleted(Me, New sales_delivery_masterRowChangeEvent(CType(e.Row,sales_delivery_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent sales_delivery_masterRowDeleting(Me, New sales_delivery_masterRowChangeEvent(CType(e.Row,sales_delivery_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removesales_delivery_masterRow(ByVal row As sales_delivery_masterRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As SalesReportScheme = New SalesReportScheme
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "sales_delivery_masterDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class sales_delivery_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_delivery_detailRow)
        
        Private columnrev_txn_no As Global.System.Data.DataColumn
        
        Private columnitem_code As Global.System.Data.DataColumn
        
        Private columnitem_desc As Global.System.Data.DataColumn
        
        Private columnqty As Global.System.Data.DataColumn
        
        Private columnuom As Global.System.Data.DataColumn
        
        Private columnserial_no As Global.System.Data.DataColumn
        
        Private columnbatch_no As Global.System.Data.DataColumn
        
        Private columnlot_no As Global.System.Data.DataColumn
        
        Private columnpacking As Global.System.Data.DataColumn
        
        Private columnpacking_qty As Global.System.Data.DataColumn
        
        Private columnitem_cost As Global.System.Data.DataColumn
        
        Private columnremarks As Global.System.Data.DataColumn
        
        Private columnbase_qty As Global.System.Data.DataColumn
        
        Private columnbase_uom As Global.System.Data.DataColumn
        
        Private columnunit_price As Global.System.Data.DataColumn
        
        Private columndiscount As Global.System.Data.DataColumn
        
        Private columnamount As Global.System.Data.DataColumn
        
        Private columnexp_date As Global.System.Data.DataColumn
        
        Private columnmfg_date As Global.System.Data.DataColumn
        
        Private columnlocation_code As Global.System.Data.DataColumn
        
        Private columnlocation_desc As Global.System.Data.DataColumn
        
        Private columnitem_category As Global.System.Data.DataColumn
        
        Private columnitem_brand As Global.System.Data.DataColumn
        
        Private columnitem_group As Global.System.Data.DataColumn
        
        Private columnline_no As Global.System.Data.DataColumn
        
        Private columnrev_doc_no As Global.System.Data.DataColumn
        
        Private columnrev_doc_date As Global.System.Data.DataColumn
        
        Private columncustomer_code As Global.System.Data.DataColumn
        
        Private columncustomer_name As Global.System.Data.DataColumn
        
        Private columnrev_reference As Global.System.Data.DataColumn
        
        Private columnitem_type As Global.System.Data.DataColumn
        
        Private columnitem_model As Global.System.Data.DataColumn
        
        Private columnitem_color As Global.System.Data.DataColumn
        
        Private columnitem_size As Global.System.Data.DataColumn
        
        Private columnbin_code As Global.System.Data.DataColumn
        
        Private columnbin_desc As Global.System.Data.DataColumn
        
        Private columnconversion_rate As Global.System.Data.DataColumn
        
        Private columntotal_cost As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = Global.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1804290)
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrev_txn_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property uomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property serial_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnserial_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property batch_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbatch_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lot_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlot_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property packingColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpacking
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_delivery_detailRowChanging As sales_delivery_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_delivery_detailRowChanged As sales_delivery_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_delivery_detailRowDeleting As sales_delivery_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_delivery_detailRowDeleted As sales_delivery_detailRowChangeEventHandler
        
    End Class
    
End Class
