Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class goods_return_detailRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreceived_uomNull()
            Me(Me.tablegoods_return_detail.received_uomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreceived_qtyNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.received_qtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreceived_qtyNull()
            Me(Me.tablegoods_return_detail.received_qtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsreasonNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetreasonNull()
            Me(Me.tablegoods_return_detail.reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Islct_codeNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.lct_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setlct_codeNull()
            Me(Me.tablegoods_return_detail.lct_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isserial_noNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.serial_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setserial_noNull()
            Me(Me.tablegoods_return_detail.serial_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreturned_qtyNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.returned_qtyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreturned_qtyNull()
            Me(Me.tablegoods_return_detail.returned_qtyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreturned_uomNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.returned_uomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreturned_uomNull()
            Me(Me.tablegoods_return_detail.returned_uomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col1Null() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.reserve_col1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col1Null()
            Me(Me.tablegoods_return_detail.reserve_col1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col2Null() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.reserve_col2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col2Null()
            Me(Me.tablegoods_return_detail.reserve_col2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col3Null() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.reserve_col3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col3Null()
            Me(Me.tablegoods_return_detail.reserve_col3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col4Null() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.reserve_col4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col4Null()
            Me(Me.tablegoods_return_detail.reserve_col4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isreserve_col5Null() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.reserve_col5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setreserve_col5Null()
            Me(Me.tablegoods_return_detail.reserve_col5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Iscompany_idNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.company_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setcompany_idNull()
            Me(Me.tablegoods_return_detail.company_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Isitem_codeNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.item_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Setitem_codeNull()
            Me(Me.tablegoods_return_detail.item_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsmoredescNull() As Boolean
            Return Me.IsNull(Me.tablegoods_return_detail.moredescColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetmoredescNull()
            Me(Me.tablegoods_return_detail.moredescColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class goods_receiving_masterRow
        Inherits Global.System.Data.DataRow
        
        Private tablegoods_receiving_master As goods_receiving_masterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablegoods_receiving_master = CType(Me.Table,goods_receiving_masterDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property grn_no() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.grn_noColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.grn_noColumn),Integer).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.grn_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property rev_txn_no() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.rev_txn_noColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.rev_txn_noColumn),Integer).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.rev_txn_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property revision_no() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.revision_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.revision_noColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.revision_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property status_desc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.status_descColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.status_descColumn),Integer).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.status_descColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property txn_task() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.txn_taskColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.txn_taskColumn),Integer).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.txn_taskColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property txn_datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.txn_datetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.txn_datetimeColumn),Date).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.txn_datetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property creator_user() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.creator_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.creator_userColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.creator_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property modified_user() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.modified_userColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.modified_userColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.modified_userColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property modified_datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.modified_datetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.modified_datetimeColumn),Date).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.modified_datetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property multiple_supplier() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.multiple_supplierColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.multiple_supplierColumn),Boolean).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.multiple_supplierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_code() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.supp_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.supp_codeColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.supp_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property supp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.supp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.supp_nameColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.supp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property bill_to() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.bill_toColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.bill_toColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.bill_toColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property contact() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.contactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.contactColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.faxColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tablegoods_receiving_master.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Error in execution. Could not cast value to the type of CType(Me(Me.tablegoods_r"& _ 
                            "eceiving_master.telColumn),String).", e)
                End Try
            End Get
            Set
                Me(Me.tablegoods_receiving_master.telColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
