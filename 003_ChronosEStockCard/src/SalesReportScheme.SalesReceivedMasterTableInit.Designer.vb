Option Strict Off
Option Explicit On

Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet
    
    Partial Public Class sales_received_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_received_masterRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event sales_received_masterRowDeleted As sales_received_masterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addsales_received_masterRow(ByVal row As sales_received_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addsales_received_masterRow( _
                    ByVal receipt_no As Integer,  _
                    ByVal rev_txn_no As Integer,  _
                    ByVal revision_no As String,  _
                    ByVal status As Integer,  _
                    ByVal txn_datetime As Date,  _
                    ByVal creator_user As String,  _
                    ByVal modified_user As String,  _
                    ByVal modified_datetime As Date,  _
                    ByVal multiple_cust As Boolean,  _
                    ByVal cust_code As String,  _
                    ByVal cust_name As String,  _
                    ByVal bill_to As String,  _
                    ByVal contact As String,  _
                    ByVal fax As String,  _
                    ByVal tel As String,  _
                    ByVal pay_type As String,  _
                    ByVal currency As String,  _
                    ByVal bank_name As String,  _
                    ByVal cheque_no As String,  _
                    ByVal bal_carry_forward As Decimal,  _
                    ByVal company_id As Integer,  _
                    ByVal remark As String,  _
                    ByVal invoice_date As Date,  _
                    ByVal less_credit As Decimal,  _
                    ByVal receive_amount As Decimal,  _
                    ByVal due_amount As Decimal,  _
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
                    ByVal multiple_sono As String) As sales_received_masterRow
            Dim rowsales_received_masterRow As sales_received_masterRow = CType(Me.NewRow,sales_received_masterRow)
            Dim columnValuesArray() As Object = New Object() {receipt_no, rev_txn_no, revision_no, status, txn_datetime, creator_user, modified_user, modified_datetime, multiple_cust, cust_code, cust_name, bill_to, contact, fax, tel, pay_type, currency, bank_name, cheque_no, bal_carry_forward, company_id, remark, invoice_date, less_credit, receive_amount, due_amount, net_amount, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, multiple_sono}
            rowsales_received_masterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowsales_received_masterRow)
            Return rowsales_received_masterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As sales_received_masterDataTable = CType(MyBase.Clone,sales_received_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New sales_received_masterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnreceipt_no = MyBase.Columns(My.Resources.sales_received_master_columnreceipt_no)
            Me.columnrev_txn_no = MyBase.Columns(My.Resources.sales_received_master_columnrev_txn_no)
            Me.columnrevision_no = MyBase.Columns(My.Resources.sales_received_master_columnrevision_no)
            Me.columnstatus = MyBase.Columns(My.Resources.sales_received_master_columnstatus)
            Me.columntxn_datetime = MyBase.Columns(My.Resources.sales_received_master_columntxn_datetime)
            Me.columncreator_user = MyBase.Columns(My.Resources.sales_received_master_columncreator_user)
            Me.columnmodified_user = MyBase.Columns(My.Resources.sales_received_master_columnmodified_user)
            Me.columnmodified_datetime = MyBase.Columns(My.Resources.sales_received_master_columnmodified_datetime)
            Me.columnmultiple_cust = MyBase.Columns(My.Resources.sales_received_master_columnmultiple_cust)
            Me.columncust_code = MyBase.Columns(My.Resources.sales_received_master_columncust_code)
            Me.columncust_name = MyBase.Columns(My.Resources.sales_received_master_columncust_name)
            Me.columnbill_to = MyBase.Columns(My.Resources.sales_received_master_columnbill_to)
            Me.columncontact = MyBase.Columns(My.Resources.sales_received_master_columncontact)
            Me.columnfax = MyBase.Columns(My.Resources.sales_received_master_columnfax)
            Me.columntel = MyBase.Columns(My.Resources.sales_received_master_columntel)
            Me.columnpay_type = MyBase.Columns(My.Resources.sales_received_master_columnpay_type)
            Me.columncurrency = MyBase.Columns(My.Resources.sales_received_master_columncurrency)
            Me.columnbank_name = MyBase.Columns(My.Resources.sales_received_master_columnbank_name)
            Me.columncheque_no = MyBase.Columns(My.Resources.sales_received_master_columncheque_no)
            Me.columnbal_carry_forward = MyBase.Columns(My.Resources.sales_received_master_columnbal_carry_forward)
            Me.columncompany_id = MyBase.Columns(My.Resources.sales_received_master_columncompany_id)
            Me.columnremark = MyBase.Columns(My.Resources.sales_received_master_columnremark)
            Me.columninvoice_date = MyBase.Columns(My.Resources.sales_received_master_columninvoice_date)
            Me.columnless_credit = MyBase.Columns(My.Resources.sales_received_master_columnless_credit)
            Me.columnreceive_amount = MyBase.Columns(My.Resources.sales_received_master_columnreceive_amount)
            Me.columndue_amount = MyBase.Columns(My.Resources.sales_received_master_columndue_amount)
            Me.columnnet_amount = MyBase.Columns(My.Resources.sales_received_master_columnnet_amount)
            Me.columnreserve_col1 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col1)
            Me.columnreserve_col2 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col2)
            Me.columnreserve_col3 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col3)
            Me.columnreserve_col4 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col4)
            Me.columnreserve_col5 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col5)
            Me.columnreserve_col6 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col6)
            Me.columnreserve_col7 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col7)
            Me.columnreserve_col8 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col8)
            Me.columnreserve_col9 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col9)
            Me.columnreserve_col10 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col10)
            Me.columnreserve_col11 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col11)
            Me.columnreserve_col12 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col12)
            Me.columnreserve_col13 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col13)
            Me.columnreserve_col14 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col14)
            Me.columnreserve_col15 = MyBase.Columns(My.Resources.sales_received_master_columnreserve_col15)
            Me.columnmultiple_sono = MyBase.Columns(My.Resources.sales_received_master_columnmultiple_sono)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnreceipt_no = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreceipt_no, GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceipt_no)
            Me.columnrev_txn_no = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnrev_txn_no, GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrev_txn_no)
            Me.columnrevision_no = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnrevision_no, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision_no)
            Me.columnstatus = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnstatus, GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstatus)
            Me.columntxn_datetime = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columntxn_datetime, GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntxn_datetime)
            Me.columncreator_user = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncreator_user, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreator_user)
            Me.columnmodified_user = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnmodified_user, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_user)
            Me.columnmodified_datetime = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnmodified_datetime, GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmodified_datetime)
            Me.columnmultiple_cust = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnmultiple_cust, GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmultiple_cust)
            Me.columncust_code = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncust_code, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_code)
            Me.columncust_name = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncust_name, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncust_name)
            Me.columnbill_to = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnbill_to, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbill_to)
            Me.columncontact = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncontact, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontact)
            Me.columnfax = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnfax, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columntel = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columntel, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel)
            Me.columnpay_type = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnpay_type, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpay_type)
            Me.columncurrency = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncurrency, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncurrency)
            Me.columnbank_name = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnbank_name, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbank_name)
            Me.columncheque_no = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncheque_no, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncheque_no)
            Me.columnbal_carry_forward = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnbal_carry_forward, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbal_carry_forward)
            Me.columncompany_id = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columncompany_id, GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncompany_id)
            Me.columnremark = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnremark, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremark)
            Me.columninvoice_date = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columninvoice_date, GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columninvoice_date)
            Me.columnless_credit = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnless_credit, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnless_credit)
            Me.columnreceive_amount = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreceive_amount, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreceive_amount)
            Me.columndue_amount = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columndue_amount, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndue_amount)
            Me.columnnet_amount = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnnet_amount, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnet_amount)
            Me.columnreserve_col1 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col1, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col1)
            Me.columnreserve_col2 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col2, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col2)
            Me.columnreserve_col3 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col3, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col3)
            Me.columnreserve_col4 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col4, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col4)
            Me.columnreserve_col5 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col5, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col5)
            Me.columnreserve_col6 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col6, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col6)
            Me.columnreserve_col7 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col7, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col7)
            Me.columnreserve_col8 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col8, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col8)
            Me.columnreserve_col9 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col9, GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col9)
            Me.columnreserve_col10 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col10, GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col10)
            Me.columnreserve_col11 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col11, GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col11)
            Me.columnreserve_col12 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col12, GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col12)
            Me.columnreserve_col13 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col13, GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col13)
            Me.columnreserve_col14 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col14, GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col14)
            Me.columnreserve_col15 = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnreserve_col15, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnreserve_col15)
            Me.columnmultiple_sono = New Global.System.Data.DataColumn(My.Resources.sales_received_master_columnmultiple_sono, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmultiple_sono)
            Me.columnreceipt_no.Caption = My.Resources.sales_received_master_columnreceipt_no_Caption
            Me.columnrevision_no.MaxLength = 50
            Me.columnstatus.Caption = My.Resources.sales_received_master_columnstatus_Caption
            Me.columncreator_user.MaxLength = 50
            Me.columnmodified_user.MaxLength = 50
            Me.columncust_code.MaxLength = 50
            Me.columncust_name.MaxLength = 2147483647
            Me.columnbill_to.MaxLength = 2147483647
            Me.columncontact.MaxLength = 50
            Me.columnfax.MaxLength = 50
            Me.columntel.MaxLength = 50
            Me.columnpay_type.MaxLength = 50
            Me.columncurrency.MaxLength = 50
            Me.columnbank_name.MaxLength = 50
            Me.columncheque_no.MaxLength = 50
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
            Me.columnmultiple_sono.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newsales_received_masterRow() As sales_received_masterRow
            Return CType(Me.NewRow,sales_received_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New sales_received_masterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(sales_received_masterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.sales_received_masterRowChangedEvent) Is Nothing) Then
                RaiseEvent sales_received_masterRowChanged(Me, New sales_received_masterRowChangeEvent(CType(e.Row,sales_received_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.sales_received_masterRowChangingEvent) Is Nothing) Then
                RaiseEvent sales_received_masterRowChanging(Me, New sales_received_masterRowChangeEvent(CType(e.Row,sales_received_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.sales_received_masterRowDeletedEvent) Is Nothing) Then
                RaiseEvent sales_received_masterRowDeleted(Me, New sales_received_masterRowChangeEvent(CType(e.Row,sales_received_masterRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.sales_received_masterRowDeletingEvent) Is Nothing) Then
                RaiseEvent sales_received_masterRowDeleting(Me, New sales_received_masterRowChangeEvent(CType(e.Row,sales_received_masterRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
