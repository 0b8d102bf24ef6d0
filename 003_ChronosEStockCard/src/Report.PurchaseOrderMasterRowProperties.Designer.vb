Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_order_masterRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property currency() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.currencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'currency' en la tabla 'purchase_order_mast"& _ 
                            "er', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.currencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cost_center_id() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.cost_center_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'cost_center_id' en la tabla 'purchase_order"& _ 
                            "_master', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.cost_center_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ship_to() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.ship_toColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'ship_to' en la tabla 'purchase_order_maste"& _ 
                            "r', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.ship_toColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shiptosame() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.shiptosameColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'shiptosame' en la tabla 'purchase_order_mas"& _ 
                            "ter', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.shiptosameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property company_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.company_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'company_id' en la tabla 'purchase_order_mast"& _ 
                            "er', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.company_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'remark' en la tabla 'purchase_order_master'"& _ 
                            ", el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property request_delivery() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.request_deliveryColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'request_delivery' en la tabla 'purchase_ord"& _ 
                            "er_master', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.request_deliveryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ship_term() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.ship_termColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'ship_term' en la tabla 'purchase_order_mast"& _ 
                            "er', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.ship_termColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ship_method() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.ship_methodColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'ship_method' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.ship_methodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property txn_tax_scheme() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.txn_tax_schemeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'txn_tax_scheme' en la tabla 'purchase_order_"& _ 
                            "master', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.txn_tax_schemeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property delivery_charges() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.delivery_chargesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'delivery_charges' en la tabla 'purchase_ord"& _ 
                            "er_master', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.delivery_chargesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property net_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.net_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'net_amount' en la tabla 'purchase_order_mas"& _ 
                            "ter', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.net_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col1() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col1' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col2() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col2' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col3() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col3' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col4() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col4' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col5() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col5' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col6() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col6' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col7() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col7' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col8() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col8' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col9() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col9Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col9' en la tabla 'purchase_order_ma"& _ 
                            "ster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col10() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col10Column),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col10' en la tabla 'purchase_order_m"& _ 
                            "aster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col11() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col11Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col11' en la tabla 'purchase_order_m"& _ 
                            "aster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col12() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col12Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col12' en la tabla 'purchase_order_m"& _ 
                            "aster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col13() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col13Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col13' en la tabla 'purchase_order_m"& _ 
                            "aster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col14() As Double
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col14Column),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col14' en la tabla 'purchase_order_m"& _ 
                            "aster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col15() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_order_master.reserve_col15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error al obtener el valor de la columna 'reserve_col15' en la tabla 'purchase_order_m"& _ 
                            "aster', el valor es DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_order_master.reserve_col15Column) = value
            End Set
        End Property
        
    End Class
    
End Class
