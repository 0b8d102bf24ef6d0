Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class goods_receiving_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_receiving_masterRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_receiving_masterRowChanged As goods_receiving_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_receiving_masterRowDeleting As goods_receiving_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_receiving_masterRowDeleted As goods_receiving_masterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addgoods_receiving_masterRow(ByVal row As goods_receiving_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addgoods_receiving_masterRow( _
                    ByVal grn_no As Integer,  _
                    ByVal rev_txn_no As Integer,  _
                    ByVal revision_no As String,  _
                    ByVal status_desc As Integer,  _
                    ByVal txn_task As Integer,  _
                    ByVal txn_datetime As Date,  _
                    ByVal creator_user As String,  _
                    ByVal modified_user As String,  _
                    ByVal modified_datetime As Date,  _
                    ByVal multiple_supplier As Boolean,  _
                    ByVal supp_code As String,  _
                    ByVal supp_name As String,  _
                    ByVal bill_to As String,  _
                    ByVal contact As String,  _
                    ByVal fax As String,  _
                    ByVal tel As String,  _
                    ByVal cost_center_id As Integer,  _
                    ByVal ship_to As String,  _
                    ByVal shiptosame As Boolean,  _
                    ByVal supp_inv_no As String,  _
                    ByVal supp_do_no As String,  _
                    ByVal receive_by As String,  _
                    ByVal remark As String,  _
                    ByVal company_id As Integer,  _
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
                    ByVal pay_amount As Decimal,  _
                    ByVal invoice_amount As Decimal) As goods_receiving_masterRow
            Dim rowgoods_receiving_masterRow As goods_receiving_masterRow = CType(Me.NewRow,goods_receiving_masterRow)
            Dim columnValuesArray() As Object = New Object() {grn_no, rev_txn_no, revision_no, status_desc, txn_task, txn_datetime, creator_user, modified_user, modified_datetime, multiple_supplier, supp_code, supp_name, bill_to, contact, fax, tel, cost_center_id, ship_to, shiptosame, supp_inv_no, supp_do_no, receive_by, remark, company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, pay_amount, invoice_amount}
            rowgoods_receiving_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowgoods_receiving_masterRow)
            Return rowgoods_receiving_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As goods_receiving_masterDataTable = CType(MyBase.Clone,goods_receiving_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New goods_receiving_masterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columngrn_no = MyBase.Columns("grn_no")
            Me.columnrev_txn_no = MyBase.Columns("rev_txn_no")
            Me.columnrevision_no = MyBase.Columns("revision_no")
            Me.columnstatus_desc = MyBase.Columns("status_desc")
            Me.columntxn_task = MyBase.Columns("txn_task")
            Me.columntxn_datetime = MyBase.Columns("txn_datetime")
            Me.columncreator_user = MyBase.Columns("creator_user")
            Me.columnmodified_user = MyBase.Columns("modified_user")
            Me.columnmodified_datetime = MyBase.Columns("modified_datetime")
            Me.columnmultiple_supplier = MyBase.Columns("multiple_supplier")
            Me.columnsupp_code = MyBase.Columns("supp_code")
            Me.columnsupp_name = MyBase.Columns("supp_name")
            Me.columnbill_to = MyBase.Columns("bill_to")
            Me.columncontact = MyBase.Columns("contact")
            Me.columnfax = MyBase.Columns("fax")
            Me.columntel = MyBase.Columns("tel")
            Me.columncost_center_id = MyBase.Columns("cost_center_id")
            Me.columnship_to = MyBase.Columns("ship_to")
            Me.columnshiptosame = MyBase.Columns("shiptosame")
            Me.columnsupp_inv_no = MyBase.Columns("supp_inv_no")
            Me.columnsupp_do_no = MyBase.Columns("supp_do_no")
            Me.columnreceive_by = MyBase.Columns("receive_by")
            Me.columnremark = MyBase.Columns("remark")
            Me.columncompany_id = MyBase.Columns("company_id")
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
            Me.columnpay_amount = MyBase.Columns("pay_amount")
            Me.columninvoice_amount = MyBase.Columns("invoice_amount")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columngrn_no = New Global.System.Data.DataColumn("grn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngrn_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn("rev_txn_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnrevision_no = New Global.System.Data.DataColumn("revision_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision_no)
            Me.columnstatus_desc = New Global.System.Data.DataColumn("status_desc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus_desc)
            Me.columntxn_task = New Global.System.Data.DataColumn("txn_task", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_task)
            Me.columntxn_datetime = New Global.System.Data.DataColumn("txn_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_datetime)
            Me.columncreator_user = New Global.System.Data.DataColumn("creator_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreator_user)
            Me.columnmodified_user = New Global.System.Data.DataColumn("modified_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_user)
            Me.columnmodified_datetime = New Global.System.Data.DataColumn("modified_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_datetime)
            Me.columnmultiple_supplier = New Global.System.Data.DataColumn("multiple_supplier", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmultiple_supplier)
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
            Me.columncost_center_id = New Global.System.Data.DataColumn("cost_center_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncost_center_id)
            Me.columnship_to = New Global.System.Data.DataColumn("ship_to", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnship_to)
            Me.columnshiptosame = New Global.System.Data.DataColumn("shiptosame", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshiptosame)
            Me.columnsupp_inv_no = New Global.System.Data.DataColumn("supp_inv_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupp_inv_no)
            Me.columnsupp_do_no = New Global.System.Data.DataColumn("supp_do_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsupp_do_no)
            Me.columnreceive_by = New Global.System.Data.DataColumn("receive_by", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceive_by)
            Me.columnremark = New Global.System.Data.DataColumn("remark", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columncompany_id = New Global.System.Data.DataColumn("company_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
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
            Me.columnpay_amount = New Global.System.Data.DataColumn("pay_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_amount)
            Me.columninvoice_amount = New Global.System.Data.DataColumn("invoice_amount", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninvoice_amount)
            Me.columngrn_no.Caption = "Report No"
            Me.columnrevision_no.MaxLength = 50
            Me.columnstatus_desc.Caption = "Original Report No"
            Me.columntxn_task.Caption = "Routine ID"
            Me.columncreator_user.MaxLength = 50
            Me.columnmodified_user.MaxLength = 50
            Me.columnsupp_code.MaxLength = 90
            Me.columnsupp_name.MaxLength = 2147483647
            Me.columnbill_to.MaxLength = 2147483647
            Me.columncontact.MaxLength = 50
            Me.columnfax.MaxLength = 50
            Me.columntel.MaxLength = 50
            Me.columnship_to.MaxLength = 2147483647
            Me.columnsupp_inv_no.MaxLength = 50
            Me.columnsupp_do_no.MaxLength = 50
            Me.columnreceive_by.MaxLength = 50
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
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newgoods_receiving_masterRow() As goods_receiving_masterRow
            Return CType(Me.NewRow,goods_receiving_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New goods_receiving_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(goods_receiving_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent goods_receiving_masterRowChanged(Me, New goods_receiving_masterRowChangeEvent(CType(e.Row,goods_receiving_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent goods_receiving_masterRowChanging(Me, New goods_receiving_masterRowChangeEvent(CType(e.Row,goods_receiving_masterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent goods_receiving_masterRowDeleted(Me, New goods_receiving_masterRowChangeEvent(CType(e.Row,goods_receiving_masterRow), e.Action))
        End Sub
        
    End Class
    
End Class
