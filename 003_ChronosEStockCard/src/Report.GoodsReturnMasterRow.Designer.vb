Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_order_masterRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col5Null()
            Me(Me.tablepurchase_order_master.reserve_col5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col6Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col6Null()
            Me(Me.tablepurchase_order_master.reserve_col6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col7Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col7Null()
            Me(Me.tablepurchase_order_master.reserve_col7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col8Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col8Null()
            Me(Me.tablepurchase_order_master.reserve_col8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col9Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col9Null()
            Me(Me.tablepurchase_order_master.reserve_col9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col10Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col10Null()
            Me(Me.tablepurchase_order_master.reserve_col10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col11Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col11Null()
            Me(Me.tablepurchase_order_master.reserve_col11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col12Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col12Null()
            Me(Me.tablepurchase_order_master.reserve_col12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col13Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col13Null()
            Me(Me.tablepurchase_order_master.reserve_col13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col14Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col14Null()
            Me(Me.tablepurchase_order_master.reserve_col14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col15Null() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.reserve_col15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col15Null()
            Me(Me.tablepurchase_order_master.reserve_col15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isbal_to_billNull() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.bal_to_billColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setbal_to_billNull()
            Me(Me.tablepurchase_order_master.bal_to_billColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isbal_to_payNull() As Boolean
            Return Me.IsNull(Me.tablepurchase_order_master.bal_to_payColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setbal_to_payNull()
            Me(Me.tablepurchase_order_master.bal_to_payColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Getpurchase_order_detailRows() As purchase_order_detailRow()
            If (Me.Table.ChildRelations("purchase_order_master_purchase_order_detail") Is Nothing) Then
                Return New purchase_order_detailRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("purchase_order_master_purchase_order_detail")),purchase_order_detailRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class goods_return_masterRow
        Inherits Global.System.Data.DataRow
        
        Private tablegoods_return_master As goods_return_masterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablegoods_return_master = CType(Me.Table,goods_return_masterDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property g_return_no() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.g_return_noColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "g_return_no"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.g_return_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rev_txn_no() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.rev_txn_noColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "rev_txn_no"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.rev_txn_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property revision_no() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.revision_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "revision_no"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.revision_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property status_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.status_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "status_id"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.status_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property txn_datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.txn_datetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "txn_datetime"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.txn_datetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property creator_user() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.creator_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "creator_user"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.creator_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property modified_user() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.modified_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "modified_user"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.modified_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property modified_datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.modified_datetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "modified_datetime"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.modified_datetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property multiple_supplier() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.multiple_supplierColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "multiple_supplier"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.multiple_supplierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_code() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.supp_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "supp_code"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.supp_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.supp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "supp_name"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.supp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_to() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.bill_toColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "bill_to"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.bill_toColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property contact() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.contactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "contact"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "fax"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_return_master.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("ค่าใน คอลัมน์ '"& _
                            "tel"& _
                            "' มีค่าเป็น DBNull",e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_return_master.telColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
