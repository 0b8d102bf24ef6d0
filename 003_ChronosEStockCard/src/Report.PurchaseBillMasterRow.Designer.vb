Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_bill_masterRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property creator_user() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.creator_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1766320), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.creator_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property modified_user() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.modified_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1766480), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.modified_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property modified_datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.modified_datetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1766642), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.modified_datetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_code() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.supp_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1766812), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.supp_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.supp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1766966), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.supp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_to() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.bill_toColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1767120), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.bill_toColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property contact() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.contactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1767270), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1767420), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1767562), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.telColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property pay_term() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.pay_termColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1767704), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.pay_termColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property currency() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.currencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1767856), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.currencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property cost_center_id() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.cost_center_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768008), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.cost_center_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ship_to() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.ship_toColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768172), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.ship_toColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property shiptosame() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.shiptosameColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768322), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.shiptosameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property company_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.company_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768478), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.company_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property remark() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.remarkColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768634), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.remarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property po_no() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.po_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768782), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.po_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property delivery_charges() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.delivery_chargesColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1768928), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.delivery_chargesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property paid_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.paid_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1769096), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.paid_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property balance_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.balance_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1769254), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.balance_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property net_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.net_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1769418), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.net_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col1() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1769574), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col2() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1769734), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col3() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1769894), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col4() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1770054), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col5() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1770214), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col6() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1770374), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property reserve_col7() As String
            Get
                Try 
                    Return CType(Me(Me.tablepurchase_bill_master.reserve_col7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Protection.StringDecoder.GetString(1770534), e)
                End Try
            End Get
            Set
                Me(Me.tablepurchase_bill_master.reserve_col7Column) = value
            End Set
        End Property
        
    End Class
    
End Class
