Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_order_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_order_detailRow)
        
        Private CiqDevGxV As Global.System.Data.DataColumn
        
        Private aec As Global.System.Data.DataColumn
        
        Private aed As Global.System.Data.DataColumn
        
        Private eWuX1xVIo As Global.System.Data.DataColumn
        
        Private VBll0Bxv1 As Global.System.Data.DataColumn
        
        Private xgGuY02Od As Global.System.Data.DataColumn
        
        Private UVNIpxw0S As Global.System.Data.DataColumn
        
        Private q480mtHDC As Global.System.Data.DataColumn
        
        Private lZ4LevFKh As Global.System.Data.DataColumn
        
        Private RABZ1uGkT As Global.System.Data.DataColumn
        
        Private RHVcSE7sp As Global.System.Data.DataColumn
        
        Private MQ9Qote8N As Global.System.Data.DataColumn
        
        Private mgqEHs9Ub As Global.System.Data.DataColumn
        
        Private U3wVRelhc As Global.System.Data.DataColumn
        
        Private aee As Global.System.Data.DataColumn
        
        Private AxYPIin6x As Global.System.Data.DataColumn
        
        Private J9MrWxa2y As Global.System.Data.DataColumn
        
        Private T9YMc5nMV As Global.System.Data.DataColumn
        
        Private I0Wap6DmV As Global.System.Data.DataColumn
        
        Private aef As Global.System.Data.DataColumn
        
        Private EdvSuxwKY As Global.System.Data.DataColumn
        
        Private vIlF4qnwT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.CiqDevGxV = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1787958))
            Me.aec = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1787982))
            Me.aed = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788004))
            Me.eWuX1xVIo = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788014))
            Me.VBll0Bxv1 = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788024))
            Me.xgGuY02Od = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788048))
            Me.UVNIpxw0S = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788068))
            Me.q480mtHDC = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788092))
            Me.lZ4LevFKh = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788120))
            Me.RABZ1uGkT = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788146))
            Me.RHVcSE7sp = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788168))
            Me.MQ9Qote8N = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788186))
            Me.mgqEHs9Ub = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788200))
            Me.U3wVRelhc = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788236))
            Me.aee = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788260))
            Me.AxYPIin6x = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788284))
            Me.J9MrWxa2y = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788312))
            Me.T9YMc5nMV = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788340))
            Me.I0Wap6DmV = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788368))
            Me.aef = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788396))
            Me.EdvSuxwKY = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788424))
            Me.vIlF4qnwT = Me.Columns(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788446))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.CiqDevGxV = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788466), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.CiqDevGxV)
            Me.aec = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788490), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.aec)
            Me.aed = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788512), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.aed)
            Me.eWuX1xVIo = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788522), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.eWuX1xVIo)
            Me.VBll0Bxv1 = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788532), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.VBll0Bxv1)
            Me.xgGuY02Od = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788556), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.xgGuY02Od)
            Me.UVNIpxw0S = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788576), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.UVNIpxw0S)
            Me.q480mtHDC = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788600), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.q480mtHDC)
            Me.lZ4LevFKh = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788628), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.lZ4LevFKh)
            Me.RABZ1uGkT = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788654), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.RABZ1uGkT)
            Me.RHVcSE7sp = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788676), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.RHVcSE7sp)
            Me.MQ9Qote8N = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788694), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.MQ9Qote8N)
            Me.mgqEHs9Ub = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788708), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.mgqEHs9Ub)
            Me.U3wVRelhc = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788744), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.U3wVRelhc)
            Me.aee = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788768), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.aee)
            Me.AxYPIin6x = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788792), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.AxYPIin6x)
            Me.J9MrWxa2y = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788820), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.J9MrWxa2y)
            Me.T9YMc5nMV = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788848), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.T9YMc5nMV)
            Me.I0Wap6DmV = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788876), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.I0Wap6DmV)
            Me.aef = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788904), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.aef)
            Me.EdvSuxwKY = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788932), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.EdvSuxwKY)
            Me.vIlF4qnwT = New Global.System.Data.DataColumn(Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788954), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.vIlF4qnwT)
            Me.aec.Caption = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788974)
            Me.aed.MaxLength = 50
            Me.U3wVRelhc.MaxLength = 50
            Me.T9YMc5nMV.MaxLength = 90
            Me.I0Wap6DmV.MaxLength = 90
            Me.aef.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_order_detailRow() As sales_order_detailRow
            Return CType(Me.NewRow,sales_order_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_order_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_order_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.sales_order_detailRowChangedEvent) Is Nothing) Then
                RaiseEvent sales_order_detailRowChanged(Me, New sales_order_detailRowChangeEvent(CType(e.Row,sales_order_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.sales_order_detailRowChangingEvent) Is Nothing) Then
                RaiseEvent sales_order_detailRowChanging(Me, New sales_order_detailRowChangeEvent(CType(e.Row,sales_order_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.sales_order_detailRowDeletedEvent) Is Nothing) Then
                RaiseEvent sales_order_detailRowDeleted(Me, New sales_order_detailRowChangeEvent(CType(e.Row,sales_order_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.sales_order_detailRowDeletingEvent) Is Nothing) Then
                RaiseEvent sales_order_detailRowDeleting(Me, New sales_order_detailRowChangeEvent(CType(e.Row,sales_order_detailRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Removesales_order_detailRow(ByVal row As sales_order_detailRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SalesReportScheme = New SalesReportScheme()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1788992)
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1789060)
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1789146)
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1789168)
            attribute2.FixedValue = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1789198)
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
    Partial Public Class sales_picking_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_picking_masterRow)
        
        Private CiqDevGxV As Global.System.Data.DataColumn
        
        Private aeh As Global.System.Data.DataColumn
        
        Private aei As Global.System.Data.DataColumn
        
        Private eWuX1xVIo As Global.System.Data.DataColumn
        
        Private VBll0Bxv1 As Global.System.Data.DataColumn
        
        Private xgGuY02Od As Global.System.Data.DataColumn
        
        Private UVNIpxw0S As Global.System.Data.DataColumn
        
        Private q480mtHDC As Global.System.Data.DataColumn
        
        Private lZ4LevFKh As Global.System.Data.DataColumn
        
        Private RABZ1uGkT As Global.System.Data.DataColumn
        
        Private RHVcSE7sp As Global.System.Data.DataColumn
        
        Private MQ9Qote8N As Global.System.Data.DataColumn
        
        Private mgqEHs9Ub As Global.System.Data.DataColumn
        
        Private U3wVRelhc As Global.System.Data.DataColumn
        
        Private aej As Global.System.Data.DataColumn
        
        Private AxYPIin6x As Global.System.Data.DataColumn
        
        Private J9MrWxa2y As Global.System.Data.DataColumn
        
        Private T9YMc5nMV As Global.System.Data.DataColumn
        
        Private I0Wap6DmV As Global.System.Data.DataColumn
        
        Private aek As Global.System.Data.DataColumn
        
        Private EdvSuxwKY As Global.System.Data.DataColumn
        
        Private vIlF4qnwT As Global.System.Data.DataColumn
        
        Private lasUeqrAx As Global.System.Data.DataColumn
        
        Private ael As Global.System.Data.DataColumn
        
        Private WmfHcjlRK As Global.System.Data.DataColumn
        
        Private XKevCUVGv As Global.System.Data.DataColumn
        
        Private aem As Global.System.Data.DataColumn
        
        Private eCfbeNvSi As Global.System.Data.DataColumn
        
        Private aen As Global.System.Data.DataColumn
        
        Private aeo As Global.System.Data.DataColumn
        
        Private ruynil6yv As Global.System.Data.DataColumn
        
        Private aep As Global.System.Data.DataColumn
        
        Private aeq As Global.System.Data.DataColumn
        
        Private aer As Global.System.Data.DataColumn
        
        Private q0rgr5k8j As Global.System.Data.DataColumn
        
        Private FVxdjvNwS As Global.System.Data.DataColumn
        
        Private JFHKSQD5m As Global.System.Data.DataColumn
        
        Private KXYBgsapj As Global.System.Data.DataColumn
        
        Private SfbhmbEOv As Global.System.Data.DataColumn
        
        Private oCGfn8cqQ As Global.System.Data.DataColumn
        
        Private HwrjHN99D As Global.System.Data.DataColumn
        
        Private aes As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = Global.Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1789256)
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
        Public ReadOnly Property picking_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpicking_no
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
        Public ReadOnly Property revision_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrevision_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property txn_taskColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_task
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property status_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_desc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property txn_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_datetime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property creator_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreator_user
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property modified_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodified_user
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property modified_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodified_datetime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property multiple_custColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmultiple_cust
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cust_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cust_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bill_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_to
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontact
            End Get
        End Property
        
    End Class
    
End Class
