Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_payment_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_payment_detailRow)
        
        Private columnpurchase_payment_no As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_payment_detailRowDeleted As purchase_payment_detailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addpurchase_payment_detailRow(ByVal row As purchase_payment_detailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addpurchase_payment_detailRow(ByVal txn_no As Integer, ByVal parentpurchase_payment_masterRowBypurchase_payment_master_purchase_payment_detail As purchase_payment_masterRow, ByVal bill_no As String, ByVal bill_no_rev_no As Long, ByVal bill_amount As Decimal, ByVal pay_amount As Decimal, ByVal already_pay_amount As Decimal, ByVal delivery_charges As Decimal, ByVal balance As Decimal, ByVal reserve_col1 As Double, ByVal reserve_col2 As Double, ByVal reserve_col3 As String, ByVal reserve_col4 As String, ByVal reserve_col5 As String, ByVal company_id As Integer, ByVal ratio As Double, ByVal from_curr As Integer, ByVal to_curr As Integer, ByVal moredesc As String) As purchase_payment_detailRow
            Dim rowpurchase_payment_detailRow As purchase_payment_detailRow = CType(Me.NewRow,purchase_payment_detailRow)
            Dim columnValuesArray() As Object = New Object() {txn_no, Nothing, bill_no, bill_no_rev_no, bill_amount, pay_amount, already_pay_amount, delivery_charges, balance, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, company_id, ratio, from_curr, to_curr, moredesc}
            If (Not (parentpurchase_payment_masterRowBypurchase_payment_master_purchase_payment_detail) Is Nothing) Then
                columnValuesArray(1) = parentpurchase_payment_masterRowBypurchase_payment_master_purchase_payment_detail(1)
            End If
            rowpurchase_payment_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpurchase_payment_detailRow)
            Return rowpurchase_payment_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As purchase_payment_detailDataTable = CType(MyBase.Clone,purchase_payment_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New purchase_payment_detailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columntxn_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722822))
            Me.columnpurchase_payment_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722838))
            Me.columnbill_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722862))
            Me.columnbill_no_rev_no = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722880))
            Me.columnbill_amount = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722912))
            Me.columnpay_amount = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722938))
            Me.columnalready_pay_amount = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1722962))
            Me.columndelivery_charges = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723002))
            Me.columnbalance = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723038))
            Me.columnreserve_col1 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723056))
            Me.columnreserve_col2 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723084))
            Me.columnreserve_col3 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723112))
            Me.columnreserve_col4 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723140))
            Me.columnreserve_col5 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723168))
            Me.columncompany_id = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723196))
            Me.columnratio = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723220))
            Me.columnfrom_curr = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723234))
            Me.columnto_curr = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723256))
            Me.columnmoredesc = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723274))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columntxn_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723294),GetType(Integer),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_no)
            Me.columnpurchase_payment_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723310),GetType(Integer),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpurchase_payment_no)
            Me.columnbill_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723334),GetType(String),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_no)
            Me.columnbill_no_rev_no = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723352),GetType(Long),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_no_rev_no)
            Me.columnbill_amount = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723384),GetType(Decimal),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_amount)
            Me.columnpay_amount = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723410),GetType(Decimal),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_amount)
            Me.columnalready_pay_amount = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723434),GetType(Decimal),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalready_pay_amount)
            Me.columndelivery_charges = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723474),GetType(Decimal),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivery_charges)
            Me.columnbalance = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723510),GetType(Decimal),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalance)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723528),GetType(Double),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723556),GetType(Double),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723584),GetType(String),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723612),GetType(String),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723640),GetType(String),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columncompany_id = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723668),GetType(Integer),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnratio = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723692),GetType(Double),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnratio)
            Me.columnfrom_curr = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723706),GetType(Integer),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfrom_curr)
            Me.columnto_curr = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723728),GetType(Integer),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnto_curr)
            Me.columnmoredesc = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723746),GetType(String),Nothing,Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoredesc)
            Me.columnbill_no.MaxLength = 50
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newpurchase_payment_detailRow() As purchase_payment_detailRow
            Return CType(Me.NewRow,purchase_payment_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New purchase_payment_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(purchase_payment_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.purchase_payment_detailRowChangedEvent) Is Nothing) Then
                RaiseEvent purchase_payment_detailRowChanged(Me, New purchase_payment_detailRowChangeEvent(CType(e.Row,purchase_payment_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.purchase_payment_detailRowChangingEvent) Is Nothing) Then
                RaiseEvent purchase_payment_detailRowChanging(Me, New purchase_payment_detailRowChangeEvent(CType(e.Row,purchase_payment_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.purchase_payment_detailRowDeletedEvent) Is Nothing) Then
                RaiseEvent purchase_payment_detailRowDeleted(Me, New purchase_payment_detailRowChangeEvent(CType(e.Row,purchase_payment_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.purchase_payment_detailRowDeletingEvent) Is Nothing) Then
                RaiseEvent purchase_payment_detailRowDeleting(Me, New purchase_payment_detailRowChangeEvent(CType(e.Row,purchase_payment_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removepurchase_payment_detailRow(ByVal row As purchase_payment_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Report = New Report()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723766)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723834)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723920)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723942)
            attribute2.FixedValue = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1723972)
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
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class purchase_order_detailRow
        Inherits Global.System.Data.DataRow
        
        Private tablepurchase_order_detail As purchase_order_detailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablepurchase_order_detail = CType(Me.Table,purchase_order_detailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rev_txn_no() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.rev_txn_noColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724040), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.rev_txn_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property item_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.item_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724198), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.item_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property item_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.item_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724350), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.item_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_item_code() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.supp_item_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724506), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.supp_item_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property order_qty() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.order_qtyColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724672), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.order_qtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bal_to_receive() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.bal_to_receiveColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724828), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.bal_to_receiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property received_qty() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_detail.received_qtyColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1724994), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_detail.received_qtyColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
