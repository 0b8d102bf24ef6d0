Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_invoice_masterRow
        Inherits Global.System.Data.DataRow
        
        Private tableMaster As sales_invoice_masterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Istxn_tax_amountNull() As Boolean
            Return Me.IsNull(Me.tableMaster.txn_tax_amountColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Settxn_tax_amountNull()
            Me(Me.tableMaster.txn_tax_amountColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Getsales_invoice_detailRows() As sales_invoice_detailRow()
            If (Me.Table.ChildRelations("sales_invoice_masterRow_sales_invoice_detailRow") Is Nothing) Then
                Return New sales_invoice_detailRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("sales_invoice_masterRow_sales_invoice_detailRow")),sales_invoice_detailRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class sales_invoice_detailRow
        Inherits Global.System.Data.DataRow
        
        Private tableDetail As sales_invoice_detailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDetail = CType(Me.Table,sales_invoice_detailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rev_txn_no() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDetail.rev_txn_noColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น rev_txn_no ใน Table sales_invo"& _ 
                            "ice_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.rev_txn_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property item_code() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDetail.item_codeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น item_code ใน Table sales_invoice_de"& _ 
                            "tail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.item_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property item_desc() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.item_descColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น item_desc ใน Table sales_invoice_de"& _ 
                            "tail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.item_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property qty() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDetail.qtyColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น qty ใน Table sales_invoice_detail"& _ 
                            " ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.qtyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property uom() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.uomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น uom ใน Table sales_invoice_detai"& _ 
                            "l ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.uomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property unit_price() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDetail.unit_priceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น unit_price ใน Table sales_invoice_"& _ 
                            "detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.unit_priceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property discount() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDetail.discountColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น discount ใน Table sales_invoice_d"& _ 
                            "etail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.discountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property line_total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDetail.line_totalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น line_total ใน Table sales_invoic"& _ 
                            "e_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.line_totalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property from_curr() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDetail.from_currColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น from_curr ใน Table sales_invoice_d"& _ 
                            "etail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.from_currColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property to_curr() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDetail.to_currColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น to_curr ใน Table sales_invoice_det"& _ 
                            "ail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.to_currColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ratio() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDetail.ratioColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น ratio ใน Table sales_invoice_detail"& _ 
                            " ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.ratioColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property local_line_total() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDetail.local_line_totalColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น local_line_total ใน Table sales_in"& _ 
                            "voice_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.local_line_totalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tax_scheme() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.tax_schemeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น tax_scheme ใน Table sales_invoice_"& _ 
                            "detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.tax_schemeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tax_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableDetail.tax_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น tax_amount ใน Table sales_invoice_d"& _ 
                            "etail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.tax_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property delivery_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableDetail.delivery_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น delivery_date ใน Table sales_invoi"& _ 
                            "ce_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.delivery_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property company_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDetail.company_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น company_id ใน Table sales_invoice_d"& _ 
                            "etail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.company_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col1() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDetail.reserve_col1Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น reserve_col1 ใน Table sales_invoice"& _ 
                            "_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.reserve_col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col2() As Double
            Get
                Try 
                    Return CType(Me(Me.tableDetail.reserve_col2Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น reserve_col2 ใน Table sales_invoice"& _ 
                            "_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.reserve_col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.reserve_col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น reserve_col3 ใน Table sales_invoice"& _ 
                            "_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.reserve_col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.reserve_col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น reserve_col4 ใน Table sales_invoice"& _ 
                            "_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.reserve_col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col5() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.reserve_col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น reserve_col5 ใน Table sales_invoice"& _ 
                            "_detail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.reserve_col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property moredesc() As String
            Get
                Try 
                    Return CType(Me(Me.tableDetail.moredescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error ในการเปลี่ยน Value ของ Column  [] เป็น moredesc ใน Table sales_invoice_de"& _ 
                            "tail ได้ เนื่องจาก Value เป็น DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDetail.moredescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property sales_invoice_masterRow() As sales_invoice_masterRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("sales_invoice_masterRow_sales_invoice_detailRow")),sales_invoice_masterRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("sales_invoice_masterRow_sales_invoice_detailRow"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isrev_txn_noNull() As Boolean
            Return Me.IsNull(Me.tableDetail.rev_txn_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setrev_txn_noNull()
            Me(Me.tableDetail.rev_txn_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isitem_codeNull() As Boolean
            Return Me.IsNull(Me.tableDetail.item_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setitem_codeNull()
            Me(Me.tableDetail.item_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isitem_descNull() As Boolean
            Return Me.IsNull(Me.tableDetail.item_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setitem_descNull()
            Me(Me.tableDetail.item_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsqtyNull() As Boolean
            Return Me.IsNull(Me.tableDetail.qtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetqtyNull()
            Me(Me.tableDetail.qtyColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
