Option Strict On
Option Explicit On


Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_picking_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_picking_masterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columntxn_no = New Global.System.Data.DataColumn("txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn("rev_txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnsee_doc_no = New Global.System.Data.DataColumn("see_doc_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsee_doc_no)
            Me.columncus_code = New Global.System.Data.DataColumn("cus_code", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncus_code)
            Me.columncus_branch_no = New Global.System.Data.DataColumn("cus_branch_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncus_branch_no)
            Me.columntxn_date = New Global.System.Data.DataColumn("txn_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_date)
            Me.columndate_name = New Global.System.Data.DataColumn("date_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_name)
            Me.columnsee_locn = New Global.System.Data.DataColumn("see_locn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsee_locn)
            Me.columndue_date = New Global.System.Data.DataColumn("due_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndue_date)
            Me.columnend_sto_yn_flag = New Global.System.Data.DataColumn("end_sto_yn_flag", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnend_sto_yn_flag)
            Me.columnspot_statement = New Global.System.Data.DataColumn("spot_statement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnspot_statement)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnreference = New Global.System.Data.DataColumn("reference", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreference)
            Me.columnstatement = New Global.System.Data.DataColumn("statement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatement)
            Me.columndept_name = New Global.System.Data.DataColumn("dept_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndept_name)
            Me.columnproj_name = New Global.System.Data.DataColumn("proj_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnproj_name)
            Me.columnfax_no = New Global.System.Data.DataColumn("fax_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax_no)
            Me.columnpay_on = New Global.System.Data.DataColumn("pay_on", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_on)
            Me.columnsluysg = New Global.System.Data.DataColumn("sluysg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsluysg)
            Me.columndelivery_man = New Global.System.Data.DataColumn("delivery_man", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivery_man)
            Me.columntuy_thoi_giao = New Global.System.Data.DataColumn("tuy_thoi_giao", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntuy_thoi_giao)
            Me.columnpicking_yn_flag = New Global.System.Data.DataColumn("picking_yn_flag", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpicking_yn_flag)
            Me.columnpacking_slip_rpt = New Global.System.Data.DataColumn("packing_slip_rpt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpacking_slip_rpt)
            Me.columnreg_no = New Global.System.Data.DataColumn("reg_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreg_no)
            Me.columnreg_name = New Global.System.Data.DataColumn("reg_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreg_name)
            Me.columnattention_org = New Global.System.Data.DataColumn("attention_org", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnattention_org)
            Me.columnsales_man = New Global.System.Data.DataColumn("sales_man", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsales_man)
            Me.columncomp_branch_addr_line1 = New Global.System.Data.DataColumn("comp_branch_addr_line1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomp_branch_addr_line1)
            Me.columncomp_branch_addr_line2 = New Global.System.Data.DataColumn("comp_branch_addr_line2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomp_branch_addr_line2)
            Me.columncus_branch_addr_line1 = New Global.System.Data.DataColumn("cus_branch_addr_line1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncus_branch_addr_line1)
            Me.columncus_branch_addr_line2 = New Global.System.Data.DataColumn("cus_branch_addr_line2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncus_branch_addr_line2)
            Me.columncus_branch_addr_line3 = New Global.System.Data.DataColumn("cus_branch_addr_line3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncus_branch_addr_line3)
            Me.columnsales_order = New Global.System.Data.DataColumn("sales_order", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsales_order)
            Me.columndelivery_order = New Global.System.Data.DataColumn("delivery_order", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivery_order)
            Me.columncus_full_address = New Global.System.Data.DataColumn("cus_full_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncus_full_address)
            Me.columnreg_tax_no = New Global.System.Data.DataColumn("reg_tax_no", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreg_tax_no)
            Me.columnreg_address = New Global.System.Data.DataColumn("reg_address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreg_address)
            Me.columntot_txn_amount = New Global.System.Data.DataColumn("tot_txn_amount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_txn_amount)
            Me.columnSettlementAmount = New Global.System.Data.DataColumn("SettlementAmount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSettlementAmount)
            Me.columngia_sau_chiet_khau = New Global.System.Data.DataColumn("gia_sau_chiet_khau", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngia_sau_chiet_khau)
            Me.columntien_chiet_khau = New Global.System.Data.DataColumn("tien_chiet_khau", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntien_chiet_khau)
            Me.columnsale_code = New Global.System.Data.DataColumn("sale_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsale_code)
            Me.columntxn_no.Caption = "Doc No"
            Me.columnsee_doc_no.MaxLength = 50
            Me.columncus_code.Caption = "Rev No"
            Me.columncus_branch_no.Caption = "So (org)"
            Me.columndate_name.MaxLength = 50
            Me.columnsee_locn.MaxLength = 50
            Me.columnspot_statement.MaxLength = 50
            Me.columnremark.MaxLength = Integer.MaxValue
            Me.columnreference.MaxLength = Integer.MaxValue
            Me.columnstatement.MaxLength = 50
            Me.columndept_name.MaxLength = 50
            Me.columnproj_name.MaxLength = 50
            Me.columnfax_no.MaxLength = 90
            Me.columnpay_on.MaxLength = 50
            Me.columnsluysg.MaxLength = 50
            Me.columndelivery_man.MaxLength = 50
            Me.columntuy_thoi_giao.MaxLength = Integer.MaxValue
            Me.columnpacking_slip_rpt.MaxLength = Integer.MaxValue
            Me.columnreg_name.MaxLength = Integer.MaxValue
            Me.columnattention_org.MaxLength = 90
            Me.columnsales_man.MaxLength = 50
            Me.columncomp_branch_addr_line1.MaxLength = 90
            Me.columncomp_branch_addr_line2.MaxLength = 90
            Me.columncus_branch_addr_line1.MaxLength = 90
            Me.columncus_branch_addr_line2.MaxLength = 90
            Me.columncus_branch_addr_line3.MaxLength = 90
            Me.columnsales_order.MaxLength = 90
            Me.columndelivery_order.MaxLength = 90
            Me.columncus_full_address.MaxLength = 90
            Me.columnsale_code.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_picking_masterRow() As sales_picking_masterRow
            Return CType(Me.NewRow,sales_picking_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_picking_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_picking_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent sales_picking_masterRowChanged(Me, New sales_picking_masterRowChangeEvent(CType(e.Row,sales_picking_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent sales_picking_masterRowChanging(Me, New sales_picking_masterRowChangeEvent(CType(e.Row,sales_picking_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent sales_picking_masterRowDeleted(Me, New sales_picking_masterRowChangeEvent(CType(e.Row,sales_picking_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent sales_picking_masterRowDeleting(Me, New sales_picking_masterRowChangeEvent(CType(e.Row,sales_picking_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removesales_picking_masterRow(ByVal row As sales_picking_masterRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SalesReportScheme = New SalesReportScheme()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "sales_picking_masterDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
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

                            Do While ((s1.Position <> s1.Length) _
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
    Partial Public Class sales_picking_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_picking_detailRow)
        
        Private columntxn_no As Global.System.Data.DataColumn
        
        Private columnrev_txn_no As Global.System.Data.DataColumn
        
        Private columnso_no As Global.System.Data.DataColumn
        
        Private columnso_rev_txn_no As Global.System.Data.DataColumn
        
        Private columnitem_code As Global.System.Data.DataColumn
        
        Private columntxn_date As Global.System.Data.DataColumn
        
        Private columndate_name As Global.System.Data.DataColumn
        
        Private columnsee_locn As Global.System.Data.DataColumn
        
        Private columndue_date As Global.System.Data.DataColumn
        
        Private columnend_sto_yn_flag As Global.System.Data.DataColumn
        
        Private columnspot_statement As Global.System.Data.DataColumn
        
        Private columnremark As Global.System.Data.DataColumn
        
        Private columnreference As Global.System.Data.DataColumn
        
        Private columnstatement As Global.System.Data.DataColumn
        
        Private columndept_name As Global.System.Data.DataColumn
        
        Private columnproj_name As Global.System.Data.DataColumn
        
        Private columnfax_no As Global.System.Data.DataColumn
        
        Private columnpay_on As Global.System.Data.DataColumn
        
        Private columnsluysg As Global.System.Data.DataColumn
        
        Private columndelivery_man As Global.System.Data.DataColumn
        
        Private columntccl As Global.System.Data.DataColumn
        
        Private columntcnp As Global.System.Data.DataColumn
        
        Private columntminnpl As Global.System.Data.DataColumn
        
        Private columnord_no As Global.System.Data.DataColumn
        
        Private columnsld_price_tax_flag As Global.System.Data.DataColumn
        
        Private columnngky As Global.System.Data.DataColumn
        
        Private columnserial As Global.System.Data.DataColumn
        
        Private columnpay_cond As Global.System.Data.DataColumn
        
        Private columnend_sto_opt_flag As Global.System.Data.DataColumn
        
        Private columnalternative_item_no As Global.System.Data.DataColumn
        
        Private columnalternative_item_attribs As Global.System.Data.DataColumn
        
        Private columnpicking_yn_flag As Global.System.Data.DataColumn
        
        Private columnpacking_slip_rpt As Global.System.Data.DataColumn
        
        Private columnreg_no As Global.System.Data.DataColumn
        
        Private columnreg_name As Global.System.Data.DataColumn
        
        Private columncus_tax_no As Global.System.Data.DataColumn
        
        Private columnstp_contact_man As Global.System.Data.DataColumn
        
        Private columnfax_contact_man As Global.System.Data.DataColumn
        
        Private columncomp_branch_no As Global.System.Data.DataColumn
        
        Private columncomp_code As Global.System.Data.DataColumn
        
        Private columncomp_name As Global.System.Data.DataColumn
        
        Private columnprepared_by As Global.System.Data.DataColumn
        
        Private columnshipment_by_atten As Global.System.Data.DataColumn
        
        Private columnsales_man As Global.System.Data.DataColumn
        
        Private columntemp_txn_no As Global.System.Data.DataColumn
        
        Private columnord_txn_no As Global.System.Data.DataColumn
        
        Private columncomp_branch_addr_line1 As Global.System.Data.DataColumn
        
        Private columncomp_branch_addr_line2 As Global.System.Data.DataColumn
        
        Private columncus_branch_addr_line1 As Global.System.Data.DataColumn
        
        Private columncus_branch_addr_line2 As Global.System.Data.DataColumn
        
        Private columncus_branch_addr_line3 As Global.System.Data.DataColumn
        
        Private columnsales_order As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "sales_picking_detail"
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
        Public ReadOnly Property txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrev_txn_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property so_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnso_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property so_rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnso_rev_txn_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_code
            End Get
        End Property
        
    End Class
    
End Class
