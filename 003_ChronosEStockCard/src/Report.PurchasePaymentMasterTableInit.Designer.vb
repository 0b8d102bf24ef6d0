Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_payment_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_payment_masterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addpurchase_payment_masterRow(ByVal payment_no As Integer, ByVal rev_txn_no As Integer, ByVal revision_no As String, ByVal status_id As Integer, ByVal txn_datetime As Date, ByVal creator_user As String, ByVal modified_user As String, ByVal modified_datetime As Date, ByVal supp_code As String, ByVal supp_name As String, ByVal bill_to As String, ByVal contact As String, ByVal fax As String, ByVal tel As String, ByVal pay_term As String, ByVal currency As String, ByVal cost_center_id As String, ByVal receive_by As String, ByVal ship_to As String, ByVal shiptosame As Boolean, ByVal company_id As Integer, ByVal remark As String, ByVal delivery_charges As Decimal, ByVal paid_amount As Decimal, ByVal balance_amount As Decimal, ByVal net_amount As Decimal, ByVal reserve_col1 As String, ByVal reserve_col2 As String, ByVal reserve_col3 As String, ByVal reserve_col4 As String, ByVal reserve_col5 As String, ByVal reserve_col6 As String, ByVal reserve_col7 As String, ByVal reserve_col8 As String, ByVal reserve_col9 As Date, ByVal reserve_col10 As Date, ByVal reserve_col11 As Double, ByVal reserve_col12 As Double, ByVal reserve_col13 As Double, ByVal reserve_col14 As Double, ByVal reserve_col15 As String, ByVal bank_name As String, ByVal cheque_no As String, ByVal voucher_no As String, ByVal due_amount As Decimal, ByVal less_credit As Decimal) As purchase_payment_masterRow
            Dim rowpurchase_payment_masterRow As purchase_payment_masterRow = CType(Me.NewRow,purchase_payment_masterRow)
            Dim columnValuesArray() As Object = New Object() {payment_no, rev_txn_no, revision_no, status_id, txn_datetime, creator_user, modified_user, modified_datetime, supp_code, supp_name, bill_to, contact, fax, tel, pay_term, currency, cost_center_id, receive_by, ship_to, shiptosame, company_id, remark, delivery_charges, paid_amount, balance_amount, net_amount, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, bank_name, cheque_no, voucher_no, due_amount, less_credit}
            rowpurchase_payment_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpurchase_payment_masterRow)
            Return rowpurchase_payment_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As purchase_payment_masterDataTable = CType(MyBase.Clone,purchase_payment_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New purchase_payment_masterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnpayment_no = MyBase.Columns("payment_no")
            Me.columnrev_txn_no = MyBase.Columns("rev_txn_no")
            Me.columnrevision_no = MyBase.Columns("revision_no")
            Me.columnstatus_id = MyBase.Columns("status_id")
            Me.columntxn_datetime = MyBase.Columns("txn_datetime")
            Me.columncreator_user = MyBase.Columns("creator_user")
            Me.columnmodified_user = MyBase.Columns("modified_user")
            Me.columnmodified_datetime = MyBase.Columns("modified_datetime")
            Me.columnsupp_code = MyBase.Columns("supp_code")
            Me.columnsupp_name = MyBase.Columns("supp_name")
            Me.columnbill_to = MyBase.Columns("bill_to")
            Me.columncontact = MyBase.Columns("contact")
            Me.columnfax = MyBase.Columns("fax")
            Me.columntel = MyBase.Columns("tel")
            Me.columnpay_term = MyBase.Columns("pay_term")
            Me.columncurrency = MyBase.Columns("currency")
            Me.columncost_center_id = MyBase.Columns("cost_center_id")
            Me.columnreceive_by = MyBase.Columns("receive_by")
            Me.columnship_to = MyBase.Columns("ship_to")
            Me.columnshiptosame = MyBase.Columns("shiptosame")
            Me.columncompany_id = MyBase.Columns("company_id")
            Me.columnremark = MyBase.Columns("remark")
            Me.columndelivery_charges = MyBase.Columns("delivery_charges")
            Me.columnpaid_amount = MyBase.Columns("paid_amount")
            Me.columnbalance_amount = MyBase.Columns("balance_amount")
            Me.columnnet_amount = MyBase.Columns("net_amount")
            Me.columnreserve_col1 = MyBase.Columns("reserve_col1")
            Me.columnreserve_col2 = MyBase.Columns("reserve_col2")
            Me.columnreserve_col3 = MyBase.Columns("reserve_col3")
            Me.columnreserve_col4 = MyBase.Columns("reserve_col4")
            Me.columnreserve_col5 = MyBase.Columns("reserve_col5")
            Me.columnreserve_col6 = MyBase.Columns("reserve_col6")
            Me.columnreserve_col7 = MyBase.Columns("reserve_col7")
            Me.columnreserve_col8 = MyBase.Columns("reserve_col8")
            Me.columnreserve_col9 = MyBase.Columns("reserve_col9")
            Me.columnreserve_col10 = MyBase.Columns("reserve_col10")
            Me.columnreserve_col11 = MyBase.Columns("reserve_col11")
            Me.columnreserve_col12 = MyBase.Columns("reserve_col12")
            Me.columnreserve_col13 = MyBase.Columns("reserve_col13")
            Me.columnreserve_col14 = MyBase.Columns("reserve_col14")
            Me.columnreserve_col15 = MyBase.Columns("reserve_col15")
            Me.columnbank_name = MyBase.Columns("bank_name")
            Me.columncheque_no = MyBase.Columns("cheque_no")
            Me.columnvoucher_no = MyBase.Columns("voucher_no")
            Me.columndue_amount = MyBase.Columns("due_amount")
            Me.columnless_credit = MyBase.Columns("less_credit")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnpayment_no = New Global.System.Data.DataColumn("payment_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpayment_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn("rev_txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnrevision_no = New Global.System.Data.DataColumn("revision_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision_no)
            Me.columnstatus_id = New Global.System.Data.DataColumn("status_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_id)
            Me.columntxn_datetime = New Global.System.Data.DataColumn("txn_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_datetime)
            Me.columncreator_user = New Global.System.Data.DataColumn("creator_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreator_user)
            Me.columnmodified_user = New Global.System.Data.DataColumn("modified_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_user)
            Me.columnmodified_datetime = New Global.System.Data.DataColumn("modified_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_datetime)
            Me.columnsupp_code = New Global.System.Data.DataColumn("supp_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupp_code)
            Me.columnsupp_name = New Global.System.Data.DataColumn("supp_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupp_name)
            Me.columnbill_to = New Global.System.Data.DataColumn("bill_to", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_to)
            Me.columncontact = New Global.System.Data.DataColumn("contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontact)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columntel = New Global.System.Data.DataColumn("tel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel)
            Me.columnpay_term = New Global.System.Data.DataColumn("pay_term", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_term)
            Me.columncurrency = New Global.System.Data.DataColumn("currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency)
            Me.columncost_center_id = New Global.System.Data.DataColumn("cost_center_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncost_center_id)
            Me.columnreceive_by = New Global.System.Data.DataColumn("receive_by", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceive_by)
            Me.columnship_to = New Global.System.Data.DataColumn("ship_to", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnship_to)
            Me.columnshiptosame = New Global.System.Data.DataColumn("shiptosame", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshiptosame)
            Me.columncompany_id = New Global.System.Data.DataColumn("company_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columndelivery_charges = New Global.System.Data.DataColumn("delivery_charges", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndelivery_charges)
            Me.columnpaid_amount = New Global.System.Data.DataColumn("paid_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpaid_amount)
            Me.columnbalance_amount = New Global.System.Data.DataColumn("balance_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbalance_amount)
            Me.columnnet_amount = New Global.System.Data.DataColumn("net_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnet_amount)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn("reserve_col1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn("reserve_col2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn("reserve_col3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn("reserve_col4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn("reserve_col5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnreserve_col6 = New Global.System.Data.DataColumn("reserve_col6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col6)
            Me.columnreserve_col7 = New Global.System.Data.DataColumn("reserve_col7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col7)
            Me.columnreserve_col8 = New Global.System.Data.DataColumn("reserve_col8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col8)
            Me.columnreserve_col9 = New Global.System.Data.DataColumn("reserve_col9", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col9)
            Me.columnreserve_col10 = New Global.System.Data.DataColumn("reserve_col10", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col10)
            Me.columnreserve_col11 = New Global.System.Data.DataColumn("reserve_col11", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col11)
            Me.columnreserve_col12 = New Global.System.Data.DataColumn("reserve_col12", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col12)
            Me.columnreserve_col13 = New Global.System.Data.DataColumn("reserve_col13", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col13)
            Me.columnreserve_col14 = New Global.System.Data.DataColumn("reserve_col14", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col14)
            Me.columnreserve_col15 = New Global.System.Data.DataColumn("reserve_col15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col15)
            Me.columnbank_name = New Global.System.Data.DataColumn("bank_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbank_name)
            Me.columncheque_no = New Global.System.Data.DataColumn("cheque_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheque_no)
            Me.columnvoucher_no = New Global.System.Data.DataColumn("voucher_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvoucher_no)
            Me.columndue_amount = New Global.System.Data.DataColumn("due_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndue_amount)
            Me.columnless_credit = New Global.System.Data.DataColumn("less_credit", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnless_credit)
            Me.columnrevision_no.MaxLength = 50
            Me.columncreator_user.MaxLength = 50
            Me.columnmodified_user.MaxLength = 50
            Me.columnsupp_code.MaxLength = 50
            Me.columnsupp_name.MaxLength = 2147483647
            Me.columnbill_to.MaxLength = 2147483647
            Me.columncontact.MaxLength = 50
            Me.columnfax.MaxLength = 50
            Me.columntel.MaxLength = 50
            Me.columnpay_term.MaxLength = 50
            Me.columncurrency.MaxLength = 50
            Me.columncost_center_id.MaxLength = 50
            Me.columnreceive_by.MaxLength = 50
            Me.columnship_to.MaxLength = 2147483647
            Me.columnremark.MaxLength = 2147483647
            Me.columnreserve_col1.MaxLength = 90
            Me.columnreserve_col2.MaxLength = 90
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
            Me.columnreserve_col6.MaxLength = 90
            Me.columnreserve_col7.MaxLength = 90
            Me.columnreserve_col8.MaxLength = 90
            Me.columnreserve_col15.MaxLength = 90
            Me.columnbank_name.MaxLength = 90
            Me.columncheque_no.MaxLength = 90
            Me.columnvoucher_no.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newpurchase_payment_masterRow() As purchase_payment_masterRow
            Return CType(Me.NewRow,purchase_payment_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New purchase_payment_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(purchase_payment_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.purchase_payment_masterRowChangedEvent) Is Nothing) Then
                RaiseEvent purchase_payment_masterRowChanged(Me, New purchase_payment_masterRowChangeEvent(CType(e.Row,purchase_payment_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.purchase_payment_masterRowChangingEvent) Is Nothing) Then
                RaiseEvent purchase_payment_masterRowChanging(Me, New purchase_payment_masterRowChangeEvent(CType(e.Row,purchase_payment_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.purchase_payment_masterRowDeletedEvent) Is Nothing) Then
                RaiseEvent purchase_payment_masterRowDeleted(Me, New purchase_payment_masterRowChangeEvent(CType(e.Row,purchase_payment_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.purchase_payment_masterRowDeletingEvent) Is Nothing) Then
                RaiseEvent purchase_payment_masterRowDeleting(Me, New purchase_payment_masterRowChangeEvent(CType(e.Row,purchase_payment_masterRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
