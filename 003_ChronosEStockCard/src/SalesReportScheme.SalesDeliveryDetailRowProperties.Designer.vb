Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_delivery_detailRow
        Inherits Global.System.Data.DataRow
        
        Private tablesales_delivery_detail As sales_delivery_detailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col5() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.reserve_col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''reserve_col5'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.reserve_col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col2() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col2'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col3() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col3'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col5() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col5'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col4() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col4'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col6() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col6'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col7() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col7'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col8() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col8'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col9() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col9'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col10() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col10'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col1() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col1'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col2() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col2'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property in_reserve_col1() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.in_reserve_col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''in_reserve_col1'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.in_reserve_col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col4() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col4'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col3() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col3'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col5() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col5'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col6() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col6'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col7() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col7'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col8() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col8'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col9() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col9'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property out_reserve_col10() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.out_reserve_col10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''out_reserve_col10'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.out_reserve_col10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property moredesc() As String
            Get
                Try 
                    Return CType(Me(Me.tablesales_delivery_detail.moredescColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in column ''moredesc'', value is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablesales_delivery_detail.moredescColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property sales_delivery_masterRow() As sales_delivery_masterRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_sales_delivery_detail_sales_delivery_master")),sales_delivery_masterRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_sales_delivery_detail_sales_delivery_master"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isrev_txn_noNull() As Boolean
            Return Me.IsNull(Me.tablesales_delivery_detail.rev_txn_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setrev_txn_noNull()
            Me(Me.tablesales_delivery_detail.rev_txn_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isitem_codeNull() As Boolean
            Return Me.IsNull(Me.tablesales_delivery_detail.item_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setitem_codeNull()
            Me(Me.tablesales_delivery_detail.item_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isitem_descNull() As Boolean
            Return Me.IsNull(Me.tablesales_delivery_detail.item_descColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setitem_descNull()
            Me(Me.tablesales_delivery_detail.item_descColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsqtyNull() As Boolean
            Return Me.IsNull(Me.tablesales_delivery_detail.qtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetqtyNull()
            Me(Me.tablesales_delivery_detail.qtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsuomNull() As Boolean
            Return Me.IsNull(Me.tablesales_delivery_detail.uomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetuomNull()
            Me(Me.tablesales_delivery_detail.uomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isserial_noNull() As Boolean
            Return Me.IsNull(Me.tablesales_delivery_detail.serial_noColumn)
        End Function
        
    End Class
    
End Class
