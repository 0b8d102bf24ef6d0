Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_bill_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_bill_masterRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_bill_masterRowDeleting As purchase_bill_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_bill_masterRowDeleted As purchase_bill_masterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addpurchase_bill_masterRow(ByVal row As purchase_bill_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addpurchase_bill_masterRow( _
                    ByVal bill_no As Integer,  _
                    ByVal rev_txn_no As Integer,  _
                    ByVal revision_no As String,  _
                    ByVal status As Integer,  _
                    ByVal txn_datetime As Date,  _
                    ByVal creator_user As String,  _
                    ByVal modified_user As String,  _
                    ByVal modified_datetime As Date,  _
                    ByVal supp_code As String,  _
                    ByVal supp_name As String,  _
                    ByVal bill_to As String,  _
                    ByVal contact As String,  _
                    ByVal fax As String,  _
                    ByVal tel As String,  _
                    ByVal pay_term As String,  _
                    ByVal currency As String,  _
                    ByVal cost_center_id As String,  _
                    ByVal ship_to As String,  _
                    ByVal shiptosame As Boolean,  _
                    ByVal company_id As Integer,  _
                    ByVal remark As String,  _
                    ByVal po_no As String,  _
                    ByVal delivery_charges As Decimal,  _
                    ByVal paid_amount As Decimal,  _
                    ByVal balance_amount As Decimal,  _
                    ByVal net_amount As Decimal,  _
                    ByVal reserve_col1 As String,  _
                    ByVal reserve_col2 As String,  _
                    ByVal reserve_col3 As String,  _
                    ByVal reserve_col4 As String,  _
                    ByVal reserve_col5 As String,  _
                    ByVal reserve_col6 As String,  _
                    ByVal reserve_col7 As String,  _
                    ByVal reserve_col8 As String,  _
                    ByVal reserve_col9 As Date,  _
                    ByVal reserve_col10 As Date,  _
                    ByVal reserve_col11 As Double,  _
                    ByVal reserve_col12 As Double,  _
                    ByVal reserve_col13 As Double,  _
                    ByVal reserve_col14 As Double,  _
                    ByVal reserve_col15 As String,  _
                    ByVal bal_to_pay As Decimal,  _
                    ByVal c_ratio As Double) As purchase_bill_masterRow
            Dim rowpurchase_bill_masterRow As purchase_bill_masterRow = CType(Me.NewRow,purchase_bill_masterRow)
            Dim columnValuesArray() As Object = New Object() {bill_no, rev_txn_no, revision_no, status, txn_datetime, creator_user, modified_user, modified_datetime, supp_code, supp_name, bill_to, contact, fax, tel, pay_term, currency, cost_center_id, ship_to, shiptosame, company_id, remark, po_no, delivery_charges, paid_amount, balance_amount, net_amount, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, bal_to_pay, c_ratio}
            rowpurchase_bill_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpurchase_bill_masterRow)
            Return rowpurchase_bill_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As purchase_bill_masterDataTable = CType(MyBase.Clone,purchase_bill_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New purchase_bill_masterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnbill_no = MyBase.Columns("bill_no")
            Me.columnrev_txn_no = MyBase.Columns("rev_txn_no")
            Me.columnrevision_no = MyBase.Columns("revision_no")
            Me.columnstatus = MyBase.Columns("status")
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
            Me.columnship_to = MyBase.Columns("ship_to")
            Me.columnshiptosame = MyBase.Columns("shiptosame")
            Me.columncompany_id = MyBase.Columns("company_id")
            Me.columnremark = MyBase.Columns("remark")
            Me.columnpo_no = MyBase.Columns("po_no")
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
            Me.columnbal_to_pay = MyBase.Columns("bal_to_pay")
            Me.columnc_ratio = MyBase.Columns("c_ratio")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnbill_no = New Global.System.Data.DataColumn("bill_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn("rev_txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnrevision_no = New Global.System.Data.DataColumn("revision_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision_no)
            Me.columnstatus = New Global.System.Data.DataColumn("status", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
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
            Me.columnship_to = New Global.System.Data.DataColumn("ship_to", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnship_to)
            Me.columnshiptosame = New Global.System.Data.DataColumn("shiptosame", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshiptosame)
            Me.columncompany_id = New Global.System.Data.DataColumn("company_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columnpo_no = New Global.System.Data.DataColumn("po_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpo_no)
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
            Me.columnbal_to_pay = New Global.System.Data.DataColumn("bal_to_pay", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbal_to_pay)
            Me.columnc_ratio = New Global.System.Data.DataColumn("c_ratio", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnc_ratio)
            Me.columnbill_no.Caption = "bill_no"
            Me.columnrevision_no.MaxLength = 50
            Me.columnstatus.Caption = "modified_datetime"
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
            Me.columnship_to.MaxLength = 2147483647
            Me.columnremark.MaxLength = 2147483647
            Me.columnpo_no.MaxLength = 2000
            Me.columnreserve_col1.MaxLength = 90
            Me.columnreserve_col2.MaxLength = 90
            Me.columnreserve_col3.MaxLength = 90
            Me.columnreserve_col4.MaxLength = 90
            Me.columnreserve_col5.MaxLength = 90
            Me.columnreserve_col6.MaxLength = 90
            Me.columnreserve_col7.MaxLength = 90
            Me.columnreserve_col8.MaxLength = 90
            Me.columnreserve_col15.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newpurchase_bill_masterRow() As purchase_bill_masterRow
            Return CType(Me.NewRow,purchase_bill_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New purchase_bill_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(purchase_bill_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent purchase_bill_masterRowChanged(Me, New purchase_bill_masterRowChangeEvent(CType(e.Row,purchase_bill_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent purchase_bill_masterRowChanging(Me, New purchase_bill_masterRowChangeEvent(CType(e.Row,purchase_bill_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent purchase_bill_masterRowDeleted(Me, New purchase_bill_masterRowChangeEvent(CType(e.Row,purchase_bill_masterRow), e.Action))
        End Sub
        
    End Class
    
End Class
