Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_order_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_order_masterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("id")
            Me.columnpo_generated = MyBase.Columns("po_generated")
            Me.columnst_owner = MyBase.Columns("st_owner")
            Me.columnclose_flag = MyBase.Columns("close_flag")
            Me.columndateform = MyBase.Columns("dateform")
            Me.columntimeform = MyBase.Columns("timeform")
            Me.columnpo_number = MyBase.Columns("po_number")
            Me.columnreceive_date = MyBase.Columns("receive_date")
            Me.columnreceive_time = MyBase.Columns("receive_time")
            Me.columndiscount1 = MyBase.Columns("discount1")
            Me.columndiscount2 = MyBase.Columns("discount2")
            Me.columndiscount3 = MyBase.Columns("discount3")
            Me.columndiscount4 = MyBase.Columns("discount4")
            Me.columntotalamount = MyBase.Columns("totalamount")
            Me.columnNote = MyBase.Columns("Note")
            Me.columnNotePrint = MyBase.Columns("NotePrint")
            Me.columndoc_date = MyBase.Columns("doc_date")
            Me.columndoc_no = MyBase.Columns("doc_no")
            Me.columnIsTax = MyBase.Columns("IsTax")
            Me.columnPercentDiscount = MyBase.Columns("PercentDiscount")
            Me.columndoc_type = MyBase.Columns("doc_type")
            Me.columnpaid_amount = MyBase.Columns("paid_amount")
            Me.columnstatus = MyBase.Columns("status")
            Me.columndue_day = MyBase.Columns("due_day")
            Me.columndue_date = MyBase.Columns("due_date")
            Me.columnvat_rate = MyBase.Columns("vat_rate")
            Me.columnvat_type = MyBase.Columns("vat_type")
            Me.columnvat_amount = MyBase.Columns("vat_amount")
            Me.columnnet_price = MyBase.Columns("net_price")
            Me.columndate_cond = MyBase.Columns("date_cond")
            Me.columndate_start = MyBase.Columns("date_start")
            Me.columntime_start = MyBase.Columns("time_start")
            Me.columntime_before = MyBase.Columns("time_before")
            Me.columntime_after = MyBase.Columns("time_after")
            Me.columnpayment_type = MyBase.Columns("payment_type")
            Me.columncredit = MyBase.Columns("credit")
            Me.columnff_product_amount = MyBase.Columns("ff_product_amount")
            Me.columnff_gross_profit = MyBase.Columns("ff_gross_profit")
            Me.columnActExpenses = MyBase.Columns("ActExpenses")
            Me.columnODDiscount = MyBase.Columns("ODDiscount")
            Me.columnGrandTotalNet = MyBase.Columns("GrandTotalNet")
            Me.columnVatExtra = MyBase.Columns("VatExtra")
            Me.columnNetPrice_Disc_Extra = MyBase.Columns("NetPrice_Disc_Extra")
            Me.columnGrandTotalDiscExtra = MyBase.Columns("GrandTotalDiscExtra")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnpo_generated = New Global.System.Data.DataColumn("po_generated", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpo_generated)
            Me.columnst_owner = New Global.System.Data.DataColumn("st_owner", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnst_owner)
            Me.columnclose_flag = New Global.System.Data.DataColumn("close_flag", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnclose_flag)
            Me.columndateform = New Global.System.Data.DataColumn("dateform", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndateform)
            Me.columntimeform = New Global.System.Data.DataColumn("timeform", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntimeform)
            Me.columnpo_number = New Global.System.Data.DataColumn("po_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpo_number)
            Me.columnreceive_date = New Global.System.Data.DataColumn("receive_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceive_date)
            Me.columnreceive_time = New Global.System.Data.DataColumn("receive_time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceive_time)
            Me.columndiscount1 = New Global.System.Data.DataColumn("discount1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiscount1)
            Me.columndiscount2 = New Global.System.Data.DataColumn("discount2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiscount2)
            Me.columndiscount3 = New Global.System.Data.DataColumn("discount3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiscount3)
            Me.columndiscount4 = New Global.System.Data.DataColumn("discount4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndiscount4)
            Me.columntotalamount = New Global.System.Data.DataColumn("totalamount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotalamount)
            Me.columnNote = New Global.System.Data.DataColumn("Note", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNote)
            Me.columnNotePrint = New Global.System.Data.DataColumn("NotePrint", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotePrint)
            Me.columndoc_date = New Global.System.Data.DataColumn("doc_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_date)
            Me.columndoc_no = New Global.System.Data.DataColumn("doc_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_no)
            Me.columnIsTax = New Global.System.Data.DataColumn("IsTax", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsTax)
            Me.columnPercentDiscount = New Global.System.Data.DataColumn("PercentDiscount", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentDiscount)
            Me.columndoc_type = New Global.System.Data.DataColumn("doc_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_type)
            Me.columnpaid_amount = New Global.System.Data.DataColumn("paid_amount", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpaid_amount)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columndue_day = New Global.System.Data.DataColumn("due_day", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndue_day)
            Me.columndue_date = New Global.System.Data.DataColumn("due_date", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndue_date)
            Me.columnvat_rate = New Global.System.Data.DataColumn("vat_rate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvat_rate)
            Me.columnvat_type = New Global.System.Data.DataColumn("vat_type", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvat_type)
            Me.columnvat_amount = New Global.System.Data.DataColumn("vat_amount", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvat_amount)
            Me.columnnet_price = New Global.System.Data.DataColumn("net_price", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnet_price)
            Me.columndate_cond = New Global.System.Data.DataColumn("date_cond", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_cond)
            Me.columndate_start = New Global.System.Data.DataColumn("date_start", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_start)
            Me.columntime_start = New Global.System.Data.DataColumn("time_start", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntime_start)
            Me.columntime_before = New Global.System.Data.DataColumn("time_before", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntime_before)
            Me.columntime_after = New Global.System.Data.DataColumn("time_after", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntime_after)
            Me.columnpayment_type = New Global.System.Data.DataColumn("payment_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpayment_type)
            Me.columncredit = New Global.System.Data.DataColumn("credit", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncredit)
            Me.columnff_product_amount = New Global.System.Data.DataColumn("ff_product_amount", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnff_product_amount)
            Me.columnff_gross_profit = New Global.System.Data.DataColumn("ff_gross_profit", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnff_gross_profit)
            Me.columnActExpenses = New Global.System.Data.DataColumn("ActExpenses", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActExpenses)
            Me.columnODDiscount = New Global.System.Data.DataColumn("ODDiscount", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnODDiscount)
            Me.columnGrandTotalNet = New Global.System.Data.DataColumn("GrandTotalNet", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrandTotalNet)
            Me.columnVatExtra = New Global.System.Data.DataColumn("VatExtra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVatExtra)
            Me.columnNetPrice_Disc_Extra = New Global.System.Data.DataColumn("NetPrice_Disc_Extra", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetPrice_Disc_Extra)
            Me.columnGrandTotalDiscExtra = New Global.System.Data.DataColumn("GrandTotalDiscExtra", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrandTotalDiscExtra)
            Me.columnId.AutoIncrement = true
            Me.columnId.AllowDBNull = false
            Me.columnId.ReadOnly = true
            Me.columnId.Caption = "VER2010"
            Me.columnst_owner.MaxLength = 50
            Me.columntimeform.MaxLength = 50
            Me.columnpo_number.MaxLength = 50
            Me.columnreceive_time.MaxLength = 50
            Me.columndiscount1.MaxLength = Integer.MaxValue
            Me.columndiscount2.MaxLength = Integer.MaxValue
            Me.columndiscount3.MaxLength = 50
            Me.columndiscount4.MaxLength = 50
            Me.columntotalamount.MaxLength = 50
            Me.columnNote.MaxLength = 50
            Me.columnNotePrint.MaxLength = 50
            Me.columndoc_date.MaxLength = 50
            Me.columndoc_no.MaxLength = Integer.MaxValue
            Me.columndoc_type.MaxLength = Integer.MaxValue
            Me.columnvat_amount.MaxLength = 90
            Me.columnnet_price.MaxLength = 90
            Me.columndate_cond.MaxLength = 90
            Me.columndate_start.MaxLength = 90
            Me.columntime_start.MaxLength = 90
            Me.columntime_before.MaxLength = 90
            Me.columntime_after.MaxLength = 90
            Me.columnpayment_type.MaxLength = 90
            Me.columnVatExtra.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newpurchase_order_masterRow() As purchase_order_masterRow
            Return CType(Me.NewRow,purchase_order_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New purchase_order_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(purchase_order_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.purchase_order_masterRowChangedEvent) Is Nothing) Then
                RaiseEvent purchase_order_masterRowChanged(Me, New purchase_order_masterRowChangeEvent(CType(e.Row,purchase_order_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.purchase_order_masterRowChangingEvent) Is Nothing) Then
                RaiseEvent purchase_order_masterRowChanging(Me, New purchase_order_masterRowChangeEvent(CType(e.Row,purchase_order_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.purchase_order_masterRowDeletedEvent) Is Nothing) Then
                RaiseEvent purchase_order_masterRowDeleted(Me, New purchase_order_masterRowChangeEvent(CType(e.Row,purchase_order_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.purchase_order_masterRowDeletingEvent) Is Nothing) Then
                RaiseEvent purchase_order_masterRowDeleting(Me, New purchase_order_masterRowChangeEvent(CType(e.Row,purchase_order_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removepurchase_order_masterRow(ByVal row As purchase_order_masterRow)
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
            attribute2.FixedValue = "purchase_order_masterDataTable"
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
