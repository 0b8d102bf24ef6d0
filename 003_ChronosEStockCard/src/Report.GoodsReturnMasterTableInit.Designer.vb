Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class goods_return_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_return_masterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columntxn_no = MyBase.Columns(ProtectedText.TextTable.GetText(1707950))
            Me.columncustomer_id = MyBase.Columns(ProtectedText.TextTable.GetText(1707976))
            Me.columnlocation = MyBase.Columns(ProtectedText.TextTable.GetText(1708000))
            Me.columnquotation_no = MyBase.Columns(ProtectedText.TextTable.GetText(1708026))
            Me.columndate_time = MyBase.Columns(ProtectedText.TextTable.GetText(1708048))
            Me.columnusername = MyBase.Columns(ProtectedText.TextTable.GetText(1708076))
            Me.columndescription = MyBase.Columns(ProtectedText.TextTable.GetText(1708104))
            Me.columncreated_time = MyBase.Columns(ProtectedText.TextTable.GetText(1708134))
            Me.columndoc_no = MyBase.Columns(ProtectedText.TextTable.GetText(1708172))
            Me.columnis_adjust = MyBase.Columns(ProtectedText.TextTable.GetText(1708210))
            Me.columnadjust_detail = MyBase.Columns(ProtectedText.TextTable.GetText(1708232))
            Me.columnlastedit_user_name = MyBase.Columns(ProtectedText.TextTable.GetText(1708254))
            Me.columnlastedit_time = MyBase.Columns(ProtectedText.TextTable.GetText(1708272))
            Me.columntotal_price = MyBase.Columns(ProtectedText.TextTable.GetText(1708290))
            Me.columntotal_vat = MyBase.Columns(ProtectedText.TextTable.GetText(1708300))
            Me.columncustomer_code = MyBase.Columns(ProtectedText.TextTable.GetText(1708310))
            Me.columncustomer_name = MyBase.Columns(ProtectedText.TextTable.GetText(1708342))
            Me.columnis_completeChecklist = MyBase.Columns(ProtectedText.TextTable.GetText(1708360))
            Me.columnrounding_amount = MyBase.Columns(ProtectedText.TextTable.GetText(1708384))
            Me.columnroleID = MyBase.Columns(ProtectedText.TextTable.GetText(1708408))
            Me.columnreason_detail = MyBase.Columns(ProtectedText.TextTable.GetText(1708424))
            Me.columndoc_date = MyBase.Columns(ProtectedText.TextTable.GetText(1708452))
            Me.columncancel_created_time = MyBase.Columns(ProtectedText.TextTable.GetText(1708480))
            Me.columncancel_username = MyBase.Columns(ProtectedText.TextTable.GetText(1708508))
            Me.columncancel_reason = MyBase.Columns(ProtectedText.TextTable.GetText(1708536))
            Me.columncustomer_nameul = MyBase.Columns(ProtectedText.TextTable.GetText(1708564))
            Me.columnaddress_detail = MyBase.Columns(ProtectedText.TextTable.GetText(1708592))
            Me.columnmark = MyBase.Columns(ProtectedText.TextTable.GetText(1708620))
            Me.columnother_detail = MyBase.Columns(ProtectedText.TextTable.GetText(1708648))
            Me.columnsend_date = MyBase.Columns(ProtectedText.TextTable.GetText(1708676))
            Me.columnprice = MyBase.Columns(ProtectedText.TextTable.GetText(1708706))
            Me.columnvat = MyBase.Columns(ProtectedText.TextTable.GetText(1708736))
            Me.columntotal_other = MyBase.Columns(ProtectedText.TextTable.GetText(1708766))
            Me.columnrounding = MyBase.Columns(ProtectedText.TextTable.GetText(1708796))
            Me.columnapprove_name = MyBase.Columns(ProtectedText.TextTable.GetText(1708826))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columntxn_no = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1708856), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_no)
            Me.columncustomer_id = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1708882), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomer_id)
            Me.columnlocation = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1708906), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlocation)
            Me.columnquotation_no = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1708932), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnquotation_no)
            Me.columndate_time = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1708954), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_time)
            Me.columnusername = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1708982), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnusername)
            Me.columndescription = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709010), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndescription)
            Me.columncreated_time = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709040), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreated_time)
            Me.columndoc_no = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709078), GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_no)
            Me.columnis_adjust = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709116), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_adjust)
            Me.columnadjust_detail = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709138), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadjust_detail)
            Me.columnlastedit_user_name = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709160), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastedit_user_name)
            Me.columnlastedit_time = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709178), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlastedit_time)
            Me.columntotal_price = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709196), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_price)
            Me.columntotal_vat = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709206), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_vat)
            Me.columncustomer_code = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709216), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomer_code)
            Me.columncustomer_name = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709248), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomer_name)
            Me.columnis_completeChecklist = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709266), GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_completeChecklist)
            Me.columnrounding_amount = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709290), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrounding_amount)
            Me.columnroleID = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709314), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnroleID)
            Me.columnreason_detail = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709330), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreason_detail)
            Me.columndoc_date = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709358), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndoc_date)
            Me.columncancel_created_time = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709386), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncancel_created_time)
            Me.columncancel_username = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709414), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncancel_username)
            Me.columncancel_reason = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709442), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncancel_reason)
            Me.columncustomer_nameul = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709470), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncustomer_nameul)
            Me.columnaddress_detail = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709498), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress_detail)
            Me.columnmark = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709526), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmark)
            Me.columnother_detail = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709554), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnother_detail)
            Me.columnsend_date = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709582), GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsend_date)
            Me.columnprice = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709612), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprice)
            Me.columnvat = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709642), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvat)
            Me.columntotal_other = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709672), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_other)
            Me.columnrounding = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709702), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrounding)
            Me.columnapprove_name = New Global.System.Data.DataColumn(ProtectedText.TextTable.GetText(1709732), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnapprove_name)
            Me.columntxn_no.Caption = ProtectedText.TextTable.GetText(1709762)
            Me.columnlocation.MaxLength = 50
            Me.columnusername.MaxLength = 50
            Me.columndescription.MaxLength = 50
            Me.columnis_adjust.MaxLength = 50
            Me.columnadjust_detail.MaxLength = 2147483647
            Me.columnlastedit_user_name.MaxLength = 2147483647
            Me.columnlastedit_time.MaxLength = 50
            Me.columntotal_price.MaxLength = 50
            Me.columntotal_vat.MaxLength = 50
            Me.columncustomer_code.MaxLength = 50
            Me.columncustomer_name.MaxLength = 2147483647
            Me.columnroleID.MaxLength = 2147483647
            Me.columnreason_detail.MaxLength = 90
            Me.columndoc_date.MaxLength = 90
            Me.columncancel_created_time.MaxLength = 90
            Me.columncancel_username.MaxLength = 90
            Me.columncancel_reason.MaxLength = 90
            Me.columncustomer_nameul.MaxLength = 90
            Me.columnaddress_detail.MaxLength = 90
            Me.columnmark.MaxLength = 90
            Me.columnapprove_name.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newgoods_return_masterRow() As goods_return_masterRow
            Return CType(Me.NewRow,goods_return_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New goods_return_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(goods_return_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.goods_return_masterRowChangedEvent) Is Nothing) Then
                RaiseEvent goods_return_masterRowChanged(Me, New goods_return_masterRowChangeEvent(CType(e.Row,goods_return_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.goods_return_masterRowChangingEvent) Is Nothing) Then
                RaiseEvent goods_return_masterRowChanging(Me, New goods_return_masterRowChangeEvent(CType(e.Row,goods_return_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.goods_return_masterRowDeletedEvent) Is Nothing) Then
                RaiseEvent goods_return_masterRowDeleted(Me, New goods_return_masterRowChangeEvent(CType(e.Row,goods_return_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.goods_return_masterRowDeletingEvent) Is Nothing) Then
                RaiseEvent goods_return_masterRowDeleting(Me, New goods_return_masterRowChangeEvent(CType(e.Row,goods_return_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removegoods_return_masterRow(ByVal row As goods_return_masterRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Report = New Report()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = ProtectedText.TextTable.GetText(1709796)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = ProtectedText.TextTable.GetText(1709864)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = ProtectedText.TextTable.GetText(1709950)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = ProtectedText.TextTable.GetText(1709972)
            attribute2.FixedValue = ProtectedText.TextTable.GetText(1710002)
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class goods_return_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_return_detailRow)
        
        Private columntxn_no As Global.System.Data.DataColumn
        
        Private columncustomer_id As Global.System.Data.DataColumn
        
        Private columnquotation_no As Global.System.Data.DataColumn
        
        Private columndoc_no As Global.System.Data.DataColumn
        
        Private columnquotation As Global.System.Data.DataColumn
        
        Private columnusername As Global.System.Data.DataColumn
        
        Private columndescription As Global.System.Data.DataColumn
        
        Private columnprice As Global.System.Data.DataColumn
        
        Private columncreated_time As Global.System.Data.DataColumn
        
        Private columnprice_beforevat As Global.System.Data.DataColumn
        
        Private columntotal_beforevat As Global.System.Data.DataColumn
        
        Private columnvat As Global.System.Data.DataColumn
        
        Private columnis_adjust As Global.System.Data.DataColumn
        
        Private columnadjust_detail As Global.System.Data.DataColumn
        
        Private columnlastedit_user_name As Global.System.Data.DataColumn
        
        Private columnlastedit_time As Global.System.Data.DataColumn
        
        Private columncancel_created_time As Global.System.Data.DataColumn
        
        Private columncancel_username As Global.System.Data.DataColumn
        
        Private columnskcard As Global.System.Data.DataColumn
        
        Private columnunit_name As Global.System.Data.DataColumn
        
        Private columnitem_code As Global.System.Data.DataColumn
        
        Private columnitem_name As Global.System.Data.DataColumn
        
        Private columnstock_bf As Global.System.Data.DataColumn
        
        Private columnqty_in_stock As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = ProtectedText.TextTable.GetText(1710062)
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
        
    End Class
    
End Class
