Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class goods_receiving_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_receiving_detailRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addgoods_receiving_detailRow( _
                    ByVal txn_no As Integer,  _
                    ByVal parentgoods_receiving_masterRowBygoods_receiving_master_goods_receiving_detail As goods_receiving_masterRow,  _
                    ByVal po_no As String,  _
                    ByVal po_rev_txn_no As Integer,  _
                    ByVal item_id As Integer,  _
                    ByVal item_desc As String,  _
                    ByVal supp_item_code As String,  _
                    ByVal purchase_uom As String,  _
                    ByVal purchase_qty As Double,  _
                    ByVal received_uom As String,  _
                    ByVal received_qty As Double,  _
                    ByVal received_date As Date,  _
                    ByVal lct_code As String,  _
                    ByVal serial_no As String,  _
                    ByVal store_item_code As String,  _
                    ByVal store_item_uom As String,  _
                    ByVal reserve_col1 As Double,  _
                    ByVal reserve_col2 As Double,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal total_stored_qty As Double,  _
                    ByVal bal_to_pay As Double,  _
                    ByVal item_code As String,  _
                    ByVal item_type As String,  _
                    ByVal reserve_col6 As String,  _
                    ByVal reserve_col7 As String,  _
                    ByVal reserve_col8 As String,  _
                    ByVal reserve_col9 As String,  _
                    ByVal reserve_col10 As String,  _
                    ByVal batch_no As String,  _
                    ByVal Lot_no As String,  _
                    ByVal packing As String,  _
                    ByVal expiry_date As String,  _
                    ByVal produce_date As String,  _
                    ByVal wo_no As String,  _
                    ByVal prod_stage As String,  _
                    ByVal moredesc As String) As goods_receiving_detailRow
            Dim rowgoods_receiving_detailRow As goods_receiving_detailRow = CType(Me.NewRow,goods_receiving_detailRow)
            Dim columnValuesArray() As Object = New Object() {txn_no, Nothing, po_no, po_rev_txn_no, item_id, item_desc, supp_item_code, purchase_uom, purchase_qty, received_uom, received_qty, received_date, lct_code, serial_no, store_item_code, store_item_uom, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, total_stored_qty, bal_to_pay, item_code, item_type, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, batch_no, Lot_no, packing, expiry_date, produce_date, wo_no, prod_stage, moredesc}
            If (Not (parentgoods_receiving_masterRowBygoods_receiving_master_goods_receiving_detail) Is Nothing) Then
                columnValuesArray(1) = parentgoods_receiving_masterRowBygoods_receiving_master_goods_receiving_detail(1)
            End If
            rowgoods_receiving_detailRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowgoods_receiving_detailRow)
            Return rowgoods_receiving_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As goods_receiving_detailDataTable = CType(MyBase.Clone,goods_receiving_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New goods_receiving_detailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columngoods_receiving_detail_Id = MyBase.Columns("goods_receiving_detail_Id")
            Me.columntxn_no = MyBase.Columns("txn_no")
            Me.columnpo_no = MyBase.Columns("po_no")
            Me.columnpo_rev_txn_no = MyBase.Columns("po_rev_txn_no")
            Me.columnitem_id = MyBase.Columns("item_id")
            Me.columnitem_desc = MyBase.Columns("item_desc")
            Me.columnsupp_item_code = MyBase.Columns("supp_item_code")
            Me.columnpurchase_uom = MyBase.Columns("purchase_uom")
            Me.columnpurchase_qty = MyBase.Columns("purchase_qty")
            Me.columnreceived_uom = MyBase.Columns("received_uom")
            Me.columnreceived_qty = MyBase.Columns("received_qty")
            Me.columnreceived_date = MyBase.Columns("received_date")
            Me.columnlct_code = MyBase.Columns("lct_code")
            Me.columnserial_no = MyBase.Columns("serial_no")
            Me.columnstore_item_code = MyBase.Columns("store_item_code")
            Me.columnstore_item_uom = MyBase.Columns("store_item_uom")
            Me.columnreserve_col1 = MyBase.Columns("reserve_col1")
            Me.columnreserve_col2 = MyBase.Columns("reserve_col2")
            Me.columnreserve_col3 = MyBase.Columns("reserve_col3")
            Me.columnreserve_col4 = MyBase.Columns("reserve_col4")
            Me.columnreserve_col5 = MyBase.Columns("reserve_col5")
            Me.columntotal_stored_qty = MyBase.Columns("total_stored_qty")
            Me.columnbal_to_pay = MyBase.Columns("bal_to_pay")
            Me.columnitem_code = MyBase.Columns("item_code")
            Me.columnitem_type = MyBase.Columns("item_type")
            Me.columnreserve_col6 = MyBase.Columns("reserve_col6")
            Me.columnreserve_col7 = MyBase.Columns("reserve_col7")
            Me.columnreserve_col8 = MyBase.Columns("reserve_col8")
            Me.columnreserve_col9 = MyBase.Columns("reserve_col9")
            Me.columnreserve_col10 = MyBase.Columns("reserve_col10")
            Me.columnbatch_no = MyBase.Columns("batch_no")
            Me.columnLot_no = MyBase.Columns("Lot_no")
            Me.columnpacking = MyBase.Columns("packing")
            Me.columnexpiry_date = MyBase.Columns("expiry_date")
            Me.columnproduce_date = MyBase.Columns("produce_date")
            Me.columnwo_no = MyBase.Columns("wo_no")
            Me.columnprod_stage = MyBase.Columns("prod_stage")
            Me.columnmoredesc = MyBase.Columns("moredesc")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columngoods_receiving_detail_Id = New Global.System.Data.DataColumn("goods_receiving_detail_Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngoods_receiving_detail_Id)
            Me.columntxn_no = New Global.System.Data.DataColumn("txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_no)
            Me.columnpo_no = New Global.System.Data.DataColumn("po_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpo_no)
            Me.columnpo_rev_txn_no = New Global.System.Data.DataColumn("po_rev_txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpo_rev_txn_no)
            Me.columnitem_id = New Global.System.Data.DataColumn("item_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_id)
            Me.columnitem_desc = New Global.System.Data.DataColumn("item_desc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_desc)
            Me.columnsupp_item_code = New Global.System.Data.DataColumn("supp_item_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupp_item_code)
            Me.columnpurchase_uom = New Global.System.Data.DataColumn("purchase_uom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpurchase_uom)
            Me.columnpurchase_qty = New Global.System.Data.DataColumn("purchase_qty", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpurchase_qty)
            Me.columnreceived_uom = New Global.System.Data.DataColumn("received_uom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceived_uom)
            Me.columnreceived_qty = New Global.System.Data.DataColumn("received_qty", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceived_qty)
            Me.columnreceived_date = New Global.System.Data.DataColumn("received_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceived_date)
            Me.columnlct_code = New Global.System.Data.DataColumn("lct_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlct_code)
            Me.columnserial_no = New Global.System.Data.DataColumn("serial_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnserial_no)
            Me.columnstore_item_code = New Global.System.Data.DataColumn("store_item_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstore_item_code)
            Me.columnstore_item_uom = New Global.System.Data.DataColumn("store_item_uom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstore_item_uom)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn("reserve_col1", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn("reserve_col2", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn("reserve_col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn("reserve_col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn("reserve_col5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columntotal_stored_qty = New Global.System.Data.DataColumn("total_stored_qty", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_stored_qty)
            Me.columnbal_to_pay = New Global.System.Data.DataColumn("bal_to_pay", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbal_to_pay)
            Me.columnitem_code = New Global.System.Data.DataColumn("item_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_code)
            Me.columnitem_type = New Global.System.Data.DataColumn("item_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem_type)
            Me.columnreserve_col6 = New Global.System.Data.DataColumn("reserve_col6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col6)
            Me.columnreserve_col7 = New Global.System.Data.DataColumn("reserve_col7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col7)
            Me.columnreserve_col8 = New Global.System.Data.DataColumn("reserve_col8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col8)
            Me.columnreserve_col9 = New Global.System.Data.DataColumn("reserve_col9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col9)
            Me.columnreserve_col10 = New Global.System.Data.DataColumn("reserve_col10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col10)
            Me.columnbatch_no = New Global.System.Data.DataColumn("batch_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbatch_no)
            Me.columnLot_no = New Global.System.Data.DataColumn("Lot_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLot_no)
            Me.columnpacking = New Global.System.Data.DataColumn("packing", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpacking)
            Me.columnexpiry_date = New Global.System.Data.DataColumn("expiry_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnexpiry_date)
            Me.columnproduce_date = New Global.System.Data.DataColumn("produce_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnproduce_date)
            Me.columnwo_no = New Global.System.Data.DataColumn("wo_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwo_no)
            Me.columnprod_stage = New Global.System.Data.DataColumn("prod_stage", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprod_stage)
            Me.columnmoredesc = New Global.System.Data.DataColumn("moredesc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmoredesc)
            Me.columnpo_no.MaxLength = 50
            Me.columnitem_desc.MaxLength = 90
            Me.columnsupp_item_code.MaxLength = 50
            Me.columnpurchase_uom.MaxLength = 50
            Me.columnreceived_uom.MaxLength = 50
            Me.columnlct_code.MaxLength = 50
            Me.columnserial_no.MaxLength = 50
            Me.columnstore_item_code.MaxLength = 50
            Me.columnstore_item_uom.MaxLength = 50
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newgoods_receiving_detailRow() As goods_receiving_detailRow
            Return CType(Me.NewRow,goods_receiving_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New goods_receiving_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(goods_receiving_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.goods_receiving_detailRowChangedEvent) Is Nothing) Then
                RaiseEvent goods_receiving_detailRowChanged(Me, New goods_receiving_detailRowChangeEvent(CType(e.Row,goods_receiving_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.goods_receiving_detailRowChangingEvent) Is Nothing) Then
                RaiseEvent goods_receiving_detailRowChanging(Me, New goods_receiving_detailRowChangeEvent(CType(e.Row,goods_receiving_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.goods_receiving_detailRowDeletedEvent) Is Nothing) Then
                RaiseEvent goods_receiving_detailRowDeleted(Me, New goods_receiving_detailRowChangeEvent(CType(e.Row,goods_receiving_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.goods_receiving_detailRowDeletingEvent) Is Nothing) Then
                RaiseEvent goods_receiving_detailRowDeleting(Me, New goods_receiving_detailRowChangeEvent(CType(e.Row,goods_receiving_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removegoods_receiving_detailRow(ByVal row As goods_receiving_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Report = New Report()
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
            attribute2.FixedValue = "goods_receiving_detailDataTable"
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
    
End Class
