' Typed-DataSet members the Report pieces use and no piece declares, as the typed-DataSet generator
' writes them: the row-change event classes and delegates of each table, column fields and properties,
' table events, constructors and counts where a table's pieces lack them.
Partial Public Class Report
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Handler type for the goods_receiving_detail row-change events. Its second argument is the
    ''' table's own event-argument class, so a handler reads the row as goods_receiving_detailRow
    ''' without casting from DataRow. The other delegates here follow the same pairing: one delegate
    ''' per table, each taking that table's matching RowChangeEvent class.
    ''' </summary>
    Public Delegate Sub goods_receiving_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As goods_receiving_detailRowChangeEvent)
    ''' <summary>
    ''' The goods_receiving_master row events use this handler type. The event argument carries a
    ''' goods_receiving_masterRow and the DataRowAction, both fixed when the argument object is
    ''' built.
    ''' </summary>
    Public Delegate Sub goods_receiving_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As goods_receiving_masterRowChangeEvent)
    ''' <summary>
    ''' Handler type for the goods_return_detail row events. It differs from the master one only in
    ''' the row type its argument carries.
    ''' </summary>
    Public Delegate Sub goods_return_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As goods_return_detailRowChangeEvent)
    ''' <summary>
    ''' goods_return_masterDataTable declares its four row events with this handler type, so every
    ''' one of them hands its handler a goods_return_masterRowChangeEvent.
    ''' </summary>
    Public Delegate Sub goods_return_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As goods_return_masterRowChangeEvent)
    ''' <summary>
    ''' Handler type for the purchase_bill_detail row events. A handler written for another table's
    ''' delegate cannot be attached here, because the argument types differ.
    ''' </summary>
    Public Delegate Sub purchase_bill_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As purchase_bill_detailRowChangeEvent)
    ''' <summary>
    ''' Handler type for the purchase_bill_master row events, carrying a purchase_bill_masterRow and
    ''' its DataRowAction.
    ''' </summary>
    Public Delegate Sub purchase_bill_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As purchase_bill_masterRowChangeEvent)
    ''' <summary>
    ''' Handler type for the purchase_order_detail row events. The argument pairs the typed row with
    ''' the action taken on it.
    ''' </summary>
    Public Delegate Sub purchase_order_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As purchase_order_detailRowChangeEvent)
    ''' <summary>
    ''' Handler type for the purchase_order_master row events. The argument class is
    ''' purchase_order_masterRowChangeEvent.
    ''' </summary>
    Public Delegate Sub purchase_order_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As purchase_order_masterRowChangeEvent)
    ''' <summary>
    ''' Handler type for the purchase_payment_detail row events. It is the detail counterpart of the
    ''' purchase_payment_master delegate on the next line.
    ''' </summary>
    Public Delegate Sub purchase_payment_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As purchase_payment_detailRowChangeEvent)
    ''' <summary>
    ''' purchase_payment_masterDataTable declares its RowChanging, RowChanged, RowDeleting and
    ''' RowDeleted events with this type.
    ''' </summary>
    Public Delegate Sub purchase_payment_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As purchase_payment_masterRowChangeEvent)

    Partial Public Class goods_receiving_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_receiving_detailRow)

        ''' <summary>
        ''' Holds the DataColumn object for the goods_receiving_detail_Id column of this table. It
        ''' stays Nothing until something in the class assigns it, so read it only after the table
        ''' has been set up.
        ''' </summary>
        Private columngoods_receiving_detail_Id As Global.System.Data.DataColumn
    End Class

    Partial Public Class goods_return_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_return_masterRow)

        ''' <summary>
        ''' Each field keeps a direct reference to one DataColumn of goods_return_master, so the
        ''' column properties below return it without looking it up by name in Columns. The fields
        ''' run in ordinal text order of the column names, address_detail through vat.
        ''' </summary>
        Private columnaddress_detail As Global.System.Data.DataColumn
        Private columnadjust_detail As Global.System.Data.DataColumn
        Private columnapprove_name As Global.System.Data.DataColumn
        Private columnbill_to As Global.System.Data.DataColumn
        Private columncancel_created_time As Global.System.Data.DataColumn
        Private columncancel_reason As Global.System.Data.DataColumn
        Private columncancel_username As Global.System.Data.DataColumn
        ''' <summary>
        ''' company_id holds the company a goods-return row belongs to. This table exposes it
        ''' through company_idColumn.
        ''' </summary>
        Private columncompany_id As Global.System.Data.DataColumn
        Private columncontact As Global.System.Data.DataColumn
        Private columncost_center_id As Global.System.Data.DataColumn
        Private columncreated_time As Global.System.Data.DataColumn
        Private columncreator_user As Global.System.Data.DataColumn
        Private columncustomer_code As Global.System.Data.DataColumn
        Private columncustomer_id As Global.System.Data.DataColumn
        Private columncustomer_name As Global.System.Data.DataColumn
        Private columncustomer_nameul As Global.System.Data.DataColumn
        Private columndate_time As Global.System.Data.DataColumn
        Private columndescription As Global.System.Data.DataColumn
        Private columndoc_date As Global.System.Data.DataColumn
        Private columndoc_no As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columng_return_no As Global.System.Data.DataColumn
        Private columnis_adjust As Global.System.Data.DataColumn
        Private columnis_completeChecklist As Global.System.Data.DataColumn
        Private columnlastedit_time As Global.System.Data.DataColumn
        Private columnlastedit_user_name As Global.System.Data.DataColumn
        Private columnlocation As Global.System.Data.DataColumn
        Private columnmark As Global.System.Data.DataColumn
        Private columnmodified_datetime As Global.System.Data.DataColumn
        Private columnmodified_user As Global.System.Data.DataColumn
        Private columnmultiple_supplier As Global.System.Data.DataColumn
        Private columnother_detail As Global.System.Data.DataColumn
        Private columnprice As Global.System.Data.DataColumn
        Private columnquotation_no As Global.System.Data.DataColumn
        Private columnreason_detail As Global.System.Data.DataColumn
        Private columnremark As Global.System.Data.DataColumn
        ''' <summary>
        ''' With ordinal ordering, reserve_col1 is followed by reserve_col10 to reserve_col15 and
        ''' only then by reserve_col2, because the character '1' sorts before '2'. Look for a
        ''' particular reserve column by name, not by its position in this list.
        ''' </summary>
        Private columnreserve_col1 As Global.System.Data.DataColumn
        Private columnreserve_col10 As Global.System.Data.DataColumn
        Private columnreserve_col11 As Global.System.Data.DataColumn
        Private columnreserve_col12 As Global.System.Data.DataColumn
        Private columnreserve_col13 As Global.System.Data.DataColumn
        Private columnreserve_col14 As Global.System.Data.DataColumn
        Private columnreserve_col15 As Global.System.Data.DataColumn
        Private columnreserve_col2 As Global.System.Data.DataColumn
        Private columnreserve_col3 As Global.System.Data.DataColumn
        Private columnreserve_col4 As Global.System.Data.DataColumn
        Private columnreserve_col5 As Global.System.Data.DataColumn
        Private columnreserve_col6 As Global.System.Data.DataColumn
        Private columnreserve_col7 As Global.System.Data.DataColumn
        Private columnreserve_col8 As Global.System.Data.DataColumn
        Private columnreserve_col9 As Global.System.Data.DataColumn
        ''' <summary>
        ''' rev_txn_no and revision_no sit next to each other here and each has its own property
        ''' further down, rev_txn_noColumn and revision_noColumn.
        ''' </summary>
        Private columnrev_txn_no As Global.System.Data.DataColumn
        Private columnrevision_no As Global.System.Data.DataColumn
        Private columnroleID As Global.System.Data.DataColumn
        Private columnrounding As Global.System.Data.DataColumn
        Private columnrounding_amount As Global.System.Data.DataColumn
        Private columnsend_date As Global.System.Data.DataColumn
        Private columnship_to As Global.System.Data.DataColumn
        Private columnshiptosame As Global.System.Data.DataColumn
        Private columnstatus_id As Global.System.Data.DataColumn
        Private columnsupp_code As Global.System.Data.DataColumn
        Private columnsupp_name As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columntotal_other As Global.System.Data.DataColumn
        Private columntotal_price As Global.System.Data.DataColumn
        Private columntotal_vat As Global.System.Data.DataColumn
        Private columntxn_datetime As Global.System.Data.DataColumn
        Private columntxn_no As Global.System.Data.DataColumn
        Private columnusername As Global.System.Data.DataColumn
        Private columnvat As Global.System.Data.DataColumn
        ''' <summary>
        ''' The four row events are declared with the table's own handler type, so a subscriber gets
        ''' a goods_return_masterRow and a DataRowAction instead of the untyped
        ''' DataRowChangeEventArgs.
        ''' </summary>
        Public Event goods_return_masterRowChanging As goods_return_masterRowChangeEventHandler
        Public Event goods_return_masterRowChanged As goods_return_masterRowChangeEventHandler
        Public Event goods_return_masterRowDeleting As goods_return_masterRowChangeEventHandler
        Public Event goods_return_masterRowDeleted As goods_return_masterRowChangeEventHandler
        ''' <summary>
        ''' Builds an empty table named goods_return_master. The name is set first, so it is already
        ''' in place while InitClass runs between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The name goods_return_master is the key under which a DataSet finds this table, so
            ' it must match the table name the data is filled and read under.
            Me.TableName = "goods_return_master"
            ' BeginInit and EndInit bracket InitClass. DataTable holds back parts of its setup
            ' between the two calls and completes them at EndInit, so InitClass must stay between
            ' them.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        ''' <summary>
        ''' Makes a typed table that takes over another table's settings: name, case sensitivity,
        ''' locale, namespace, prefix and minimum capacity. It copies none of that table's columns
        ''' or rows. The source table must belong to a DataSet, because its DataSet is read for the
        ''' comparisons below; a table outside any DataSet makes those reads fail on Nothing.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity is set only when the source table overrides its DataSet's value.
            ' When they agree it is left unset, so the new table keeps following whatever DataSet
            ' it is added to.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their names as text. For example, a source table in th-TH
            ' inside an en-US DataSet gets th-TH copied, while an en-US table in that same DataSet
            ' keeps the inherited locale.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' The namespace is copied under the same rule: only when the source table departs from
            ' its DataSet's namespace.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied every time, with no comparison against the
            ' DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' Deserialization constructor. The base DataTable rebuilds the table from the
        ''' SerializationInfo, and InitVars then runs on the rebuilt table, in the same way Clone
        ''' calls it on a copy.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        ''' <summary>
        ''' The column properties return the stored fields directly. Each reads Nothing until the
        ''' field has been assigned, and because these properties are read-only, callers can take a
        ''' column but cannot swap it.
        ''' </summary>
        Public ReadOnly Property bill_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_to
            End Get
        End Property
        ''' <summary>
        ''' company_idColumn is the handle a caller uses to filter or read returns by company, for
        ''' example in a row filter or a lookup.
        ''' </summary>
        Public ReadOnly Property company_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncompany_id
            End Get
        End Property
        Public ReadOnly Property contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontact
            End Get
        End Property
        Public ReadOnly Property cost_center_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncost_center_id
            End Get
        End Property
        Public ReadOnly Property creator_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreator_user
            End Get
        End Property
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        ''' <summary>
        ''' g_return_noColumn returns the column of the goods return's own number, which is distinct
        ''' from txn_no and doc_no in this table.
        ''' </summary>
        Public ReadOnly Property g_return_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columng_return_no
            End Get
        End Property
        Public ReadOnly Property modified_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodified_datetime
            End Get
        End Property
        Public ReadOnly Property modified_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodified_user
            End Get
        End Property
        Public ReadOnly Property multiple_supplierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmultiple_supplier
            End Get
        End Property
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        ''' <summary>
        ''' The reserve column properties are listed in the same text order as their fields, with
        ''' reserve_col10Column through reserve_col15Column coming ahead of reserve_col1Column.
        ''' </summary>
        Public ReadOnly Property reserve_col10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col10
            End Get
        End Property
        Public ReadOnly Property reserve_col11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col11
            End Get
        End Property
        Public ReadOnly Property reserve_col12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col12
            End Get
        End Property
        Public ReadOnly Property reserve_col13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col13
            End Get
        End Property
        Public ReadOnly Property reserve_col14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col14
            End Get
        End Property
        Public ReadOnly Property reserve_col15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col15
            End Get
        End Property
        ''' <summary>
        ''' reserve_col1Column comes after reserve_col15Column in this list only because of the text
        ''' ordering. Its column is the first of the fifteen reserve columns.
        ''' </summary>
        Public ReadOnly Property reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col1
            End Get
        End Property
        Public ReadOnly Property reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col2
            End Get
        End Property
        Public ReadOnly Property reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col3
            End Get
        End Property
        Public ReadOnly Property reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col4
            End Get
        End Property
        Public ReadOnly Property reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col5
            End Get
        End Property
        Public ReadOnly Property reserve_col6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col6
            End Get
        End Property
        Public ReadOnly Property reserve_col7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col7
            End Get
        End Property
        Public ReadOnly Property reserve_col8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col8
            End Get
        End Property
        Public ReadOnly Property reserve_col9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col9
            End Get
        End Property
        ''' <summary>
        ''' rev_txn_noColumn and revision_noColumn are separate columns, each backed by its own
        ''' field, so setting one does not change the other.
        ''' </summary>
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrev_txn_no
            End Get
        End Property
        Public ReadOnly Property revision_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrevision_no
            End Get
        End Property
        Public ReadOnly Property ship_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnship_to
            End Get
        End Property
        Public ReadOnly Property shiptosameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshiptosame
            End Get
        End Property
        Public ReadOnly Property status_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_id
            End Get
        End Property
        Public ReadOnly Property supp_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsupp_code
            End Get
        End Property
        Public ReadOnly Property supp_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsupp_name
            End Get
        End Property
        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel
            End Get
        End Property
        ''' <summary>
        ''' txn_datetimeColumn returns the column for the transaction time. This table also has
        ''' date_time, created_time, doc_date and send_date, so pick the column by its name, not by
        ''' its meaning.
        ''' </summary>
        Public ReadOnly Property txn_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_datetime
            End Get
        End Property
        ''' <summary>
        ''' Browsable(False) keeps Count out of the designer's property grid. Count itself returns
        ''' the live number of rows, which is 0 for an empty table.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' This reads Rows.Count at every call, so it already reflects rows added or
                ' removed since the last read.
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Default indexer, so table(i) returns the i-th row as a goods_return_masterRow. i runs
        ''' from 0 to Count - 1, and an index outside that range makes Rows(index) throw
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As goods_return_masterRow
            Get
                ' The row is cast to the typed row class. The cast holds only for rows of that
                ' class that are stored in this table.
                Return CType(Me.Rows(index),goods_return_masterRow)
            End Get
        End Property
        ''' <summary>
        ''' Clone copies the table's structure but none of its rows. The base call creates the new
        ''' table through CreateInstance below, which is why the result can be cast back to
        ''' goods_return_masterDataTable.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As goods_return_masterDataTable = CType(MyBase.Clone,goods_return_masterDataTable)
            ' InitVars runs on the copy so that the copy's own state is set up for it, the same
            ' step the deserialization constructor takes after the base rebuild.
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' DataTable calls CreateInstance when it needs a new table of the same kind, as in Clone.
        ''' Returning the typed class here keeps copies typed instead of plain DataTable objects.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New goods_return_masterDataTable()
        End Function
    End Class

    Partial Public Class purchase_order_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_order_masterRow)

        ''' <summary>
        ''' The column fields of purchase_order_master. Ordinal ordering places the capitalized
        ''' names ActExpenses through VatExtra ahead of close_flag, because upper-case letters sort
        ''' before lower-case ones. For example, 'V' (0x56) comes before 'c' (0x63).
        ''' </summary>
        Private columnActExpenses As Global.System.Data.DataColumn
        Private columnGrandTotalDiscExtra As Global.System.Data.DataColumn
        Private columnGrandTotalNet As Global.System.Data.DataColumn
        ''' <summary>
        ''' Id is capitalized, so it is a different name from a lower-case id. DataColumnCollection
        ''' looks up names without regard to case when there is no exact match, but only an exact
        ''' match is certain to pick this column.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnIsTax As Global.System.Data.DataColumn
        Private columnNetPrice_Disc_Extra As Global.System.Data.DataColumn
        Private columnNote As Global.System.Data.DataColumn
        Private columnNotePrint As Global.System.Data.DataColumn
        Private columnODDiscount As Global.System.Data.DataColumn
        Private columnPercentDiscount As Global.System.Data.DataColumn
        Private columnVatExtra As Global.System.Data.DataColumn
        ''' <summary>
        ''' From close_flag to vat_type the names are lower case and continue in plain alphabetical
        ''' order.
        ''' </summary>
        Private columnclose_flag As Global.System.Data.DataColumn
        Private columncredit As Global.System.Data.DataColumn
        Private columndate_cond As Global.System.Data.DataColumn
        Private columndate_start As Global.System.Data.DataColumn
        Private columndateform As Global.System.Data.DataColumn
        ''' <summary>
        ''' discount1 to discount4 are four separate columns, one field each. They sit apart from
        ''' ODDiscount and PercentDiscount, which sort into the capitalized group above.
        ''' </summary>
        Private columndiscount1 As Global.System.Data.DataColumn
        Private columndiscount2 As Global.System.Data.DataColumn
        Private columndiscount3 As Global.System.Data.DataColumn
        Private columndiscount4 As Global.System.Data.DataColumn
        Private columndoc_date As Global.System.Data.DataColumn
        Private columndoc_no As Global.System.Data.DataColumn
        Private columndoc_type As Global.System.Data.DataColumn
        Private columndue_date As Global.System.Data.DataColumn
        Private columndue_day As Global.System.Data.DataColumn
        Private columnff_gross_profit As Global.System.Data.DataColumn
        Private columnff_product_amount As Global.System.Data.DataColumn
        Private columnnet_price As Global.System.Data.DataColumn
        Private columnpaid_amount As Global.System.Data.DataColumn
        Private columnpayment_type As Global.System.Data.DataColumn
        Private columnpo_generated As Global.System.Data.DataColumn
        Private columnpo_number As Global.System.Data.DataColumn
        Private columnreceive_date As Global.System.Data.DataColumn
        Private columnreceive_time As Global.System.Data.DataColumn
        Private columnst_owner As Global.System.Data.DataColumn
        Private columnstatus As Global.System.Data.DataColumn
        Private columntime_after As Global.System.Data.DataColumn
        Private columntime_before As Global.System.Data.DataColumn
        Private columntime_start As Global.System.Data.DataColumn
        Private columntimeform As Global.System.Data.DataColumn
        Private columntotalamount As Global.System.Data.DataColumn
        Private columnvat_amount As Global.System.Data.DataColumn
        Private columnvat_rate As Global.System.Data.DataColumn
        Private columnvat_type As Global.System.Data.DataColumn
    End Class

    Partial Public Class purchase_payment_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_payment_masterRow)

        ''' <summary>
        ''' The column fields of purchase_payment_master, in text order from balance_amount to
        ''' voucher_no. The reserve columns again run 1, 10 to 15, then 2 to 9.
        ''' </summary>
        Private columnbalance_amount As Global.System.Data.DataColumn
        Private columnbank_name As Global.System.Data.DataColumn
        Private columnbill_to As Global.System.Data.DataColumn
        Private columncheque_no As Global.System.Data.DataColumn
        Private columncompany_id As Global.System.Data.DataColumn
        Private columncontact As Global.System.Data.DataColumn
        Private columncost_center_id As Global.System.Data.DataColumn
        Private columncreator_user As Global.System.Data.DataColumn
        Private columncurrency As Global.System.Data.DataColumn
        Private columndelivery_charges As Global.System.Data.DataColumn
        Private columndue_amount As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columnless_credit As Global.System.Data.DataColumn
        Private columnmodified_datetime As Global.System.Data.DataColumn
        Private columnmodified_user As Global.System.Data.DataColumn
        Private columnnet_amount As Global.System.Data.DataColumn
        Private columnpaid_amount As Global.System.Data.DataColumn
        Private columnpay_term As Global.System.Data.DataColumn
        Private columnpayment_no As Global.System.Data.DataColumn
        Private columnreceive_by As Global.System.Data.DataColumn
        Private columnremark As Global.System.Data.DataColumn
        Private columnreserve_col1 As Global.System.Data.DataColumn
        Private columnreserve_col10 As Global.System.Data.DataColumn
        Private columnreserve_col11 As Global.System.Data.DataColumn
        Private columnreserve_col12 As Global.System.Data.DataColumn
        Private columnreserve_col13 As Global.System.Data.DataColumn
        Private columnreserve_col14 As Global.System.Data.DataColumn
        Private columnreserve_col15 As Global.System.Data.DataColumn
        Private columnreserve_col2 As Global.System.Data.DataColumn
        Private columnreserve_col3 As Global.System.Data.DataColumn
        Private columnreserve_col4 As Global.System.Data.DataColumn
        Private columnreserve_col5 As Global.System.Data.DataColumn
        Private columnreserve_col6 As Global.System.Data.DataColumn
        Private columnreserve_col7 As Global.System.Data.DataColumn
        Private columnreserve_col8 As Global.System.Data.DataColumn
        Private columnreserve_col9 As Global.System.Data.DataColumn
        Private columnrev_txn_no As Global.System.Data.DataColumn
        Private columnrevision_no As Global.System.Data.DataColumn
        Private columnship_to As Global.System.Data.DataColumn
        Private columnshiptosame As Global.System.Data.DataColumn
        Private columnstatus_id As Global.System.Data.DataColumn
        Private columnsupp_code As Global.System.Data.DataColumn
        Private columnsupp_name As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columntxn_datetime As Global.System.Data.DataColumn
        Private columnvoucher_no As Global.System.Data.DataColumn
        ''' <summary>
        ''' The payment table's four row events use its own handler type, so a subscriber receives a
        ''' purchase_payment_masterRow together with the DataRowAction.
        ''' </summary>
        Public Event purchase_payment_masterRowChanging As purchase_payment_masterRowChangeEventHandler
        Public Event purchase_payment_masterRowChanged As purchase_payment_masterRowChangeEventHandler
        Public Event purchase_payment_masterRowDeleting As purchase_payment_masterRowChangeEventHandler
        Public Event purchase_payment_masterRowDeleted As purchase_payment_masterRowChangeEventHandler
        ''' <summary>
        ''' Builds an empty table named purchase_payment_master. As in goods_return_master, the name
        ''' is set before InitClass and InitClass stays between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "purchase_payment_master"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        ''' <summary>
        ''' Makes a typed table that takes over another table's settings, copying none of its
        ''' columns or rows. The source table must be in a DataSet, because its DataSet's case
        ''' sensitivity, locale and namespace are read for the comparisons.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are each copied only when the source table
            ' differs from its DataSet. Otherwise the new table inherits them from whichever
            ' DataSet it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' The comparison is on locale names, so th-TH against en-US counts as a difference,
            ' while two locales with the same name do not.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' The base DataTable restores the table from the serialized data, and InitVars then runs
        ''' on the restored table.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        ''' <summary>
        ''' Each column property hands back the stored DataColumn field. It is Nothing until that
        ''' field has been assigned.
        ''' </summary>
        Public ReadOnly Property balance_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbalance_amount
            End Get
        End Property
        Public ReadOnly Property bank_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbank_name
            End Get
        End Property
        Public ReadOnly Property bill_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_to
            End Get
        End Property
        ''' <summary>
        ''' cheque_noColumn and bank_nameColumn are separate columns of this table. Neither property
        ''' reads or sets the other.
        ''' </summary>
        Public ReadOnly Property cheque_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncheque_no
            End Get
        End Property
        Public ReadOnly Property company_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncompany_id
            End Get
        End Property
        Public ReadOnly Property contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncontact
            End Get
        End Property
        Public ReadOnly Property cost_center_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncost_center_id
            End Get
        End Property
        Public ReadOnly Property creator_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreator_user
            End Get
        End Property
        Public ReadOnly Property currencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncurrency
            End Get
        End Property
        Public ReadOnly Property delivery_chargesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndelivery_charges
            End Get
        End Property
        ''' <summary>
        ''' due_amountColumn, paid_amountColumn, balance_amountColumn and net_amountColumn each
        ''' return their own column. None of them computes a value from another.
        ''' </summary>
        Public ReadOnly Property due_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndue_amount
            End Get
        End Property
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        Public ReadOnly Property less_creditColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnless_credit
            End Get
        End Property
        Public ReadOnly Property modified_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodified_datetime
            End Get
        End Property
        Public ReadOnly Property modified_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmodified_user
            End Get
        End Property
        Public ReadOnly Property net_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnet_amount
            End Get
        End Property
        Public ReadOnly Property paid_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpaid_amount
            End Get
        End Property
        Public ReadOnly Property pay_termColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpay_term
            End Get
        End Property
        Public ReadOnly Property payment_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpayment_no
            End Get
        End Property
        Public ReadOnly Property receive_byColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnreceive_by
            End Get
        End Property
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        ''' <summary>
        ''' The reserve properties follow the field order: reserve_col10Column to
        ''' reserve_col15Column first, then reserve_col1Column, then reserve_col2Column to
        ''' reserve_col9Column.
        ''' </summary>
        Public ReadOnly Property reserve_col10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col10
            End Get
        End Property
        Public ReadOnly Property reserve_col11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col11
            End Get
        End Property
        Public ReadOnly Property reserve_col12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col12
            End Get
        End Property
        Public ReadOnly Property reserve_col13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col13
            End Get
        End Property
        Public ReadOnly Property reserve_col14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col14
            End Get
        End Property
        Public ReadOnly Property reserve_col15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col15
            End Get
        End Property
        Public ReadOnly Property reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col1
            End Get
        End Property
        Public ReadOnly Property reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col2
            End Get
        End Property
        Public ReadOnly Property reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col3
            End Get
        End Property
        Public ReadOnly Property reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col4
            End Get
        End Property
        Public ReadOnly Property reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col5
            End Get
        End Property
        Public ReadOnly Property reserve_col6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col6
            End Get
        End Property
        Public ReadOnly Property reserve_col7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col7
            End Get
        End Property
        Public ReadOnly Property reserve_col8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col8
            End Get
        End Property
        Public ReadOnly Property reserve_col9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col9
            End Get
        End Property
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrev_txn_no
            End Get
        End Property
        Public ReadOnly Property revision_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrevision_no
            End Get
        End Property
        Public ReadOnly Property ship_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnship_to
            End Get
        End Property
        Public ReadOnly Property shiptosameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshiptosame
            End Get
        End Property
        Public ReadOnly Property status_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_id
            End Get
        End Property
        Public ReadOnly Property supp_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsupp_code
            End Get
        End Property
        Public ReadOnly Property supp_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsupp_name
            End Get
        End Property
        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel
            End Get
        End Property
        Public ReadOnly Property txn_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_datetime
            End Get
        End Property
        ''' <summary>
        ''' voucher_noColumn is the last column property, matching voucher_no as the last name in
        ''' text order.
        ''' </summary>
        Public ReadOnly Property voucher_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvoucher_no
            End Get
        End Property
        ''' <summary>
        ''' Browsable(False) hides Count from the designer. The value is the current number of rows,
        ''' 0 when the table is empty.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Typed default indexer over the rows. Valid indexes are 0 to Count - 1, and any other
        ''' index makes Rows(index) throw IndexOutOfRangeException before the cast to
        ''' purchase_payment_masterRow is attempted.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As purchase_payment_masterRow
            Get
                Return CType(Me.Rows(index),purchase_payment_masterRow)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for goods_receiving_detail row events. It carries the typed row and the
    ''' DataRowAction. Both are set once, in the constructor, and can only be read afterwards.
    ''' </summary>
    Public Class goods_receiving_detailRowChangeEvent
        Inherits Global.System.EventArgs
        ''' <summary>
        ''' These two fields have no setters, so one argument object always reports the row and the
        ''' action it was built with.
        ''' </summary>
        Private eventRow As goods_receiving_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Neither argument is checked. A Nothing row is stored as given and comes back from Row
        ''' unchanged.
        ''' </summary>
        Public Sub New(ByVal row As goods_receiving_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        ''' <summary>
        ''' Row returns the same goods_receiving_detailRow object that was passed in, so changes a
        ''' handler makes through it go to that row itself.
        ''' </summary>
        Public ReadOnly Property Row() As goods_receiving_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        ''' <summary>
        ''' Action tells which DataRowAction the event is about, for example Add, Change or Delete.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for goods_receiving_master row events, with the same shape as the detail one.
    ''' A handler reads Row as a goods_receiving_masterRow and Action as the DataRowAction.
    ''' </summary>
    Public Class goods_receiving_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As goods_receiving_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Stores the row and action exactly as passed, with no null check.
        ''' </summary>
        Public Sub New(ByVal row As goods_receiving_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As goods_receiving_masterRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for goods_return_detail row events. It holds the row and the action, both
    ''' read-only after construction.
    ''' </summary>
    Public Class goods_return_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As goods_return_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' The constructor is the only place the row and action are set, so one instance cannot be
        ''' reused for a different row.
        ''' </summary>
        Public Sub New(ByVal row As goods_return_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As goods_return_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for goods_return_masterDataTable's four events, RowChanging, RowChanged,
    ''' RowDeleting and RowDeleted. A handler can tell these apart by the event it is attached to
    ''' and by Action.
    ''' </summary>
    Public Class goods_return_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As goods_return_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Keeps the goods_return_masterRow and the DataRowAction it is given, unchecked.
        ''' </summary>
        Public Sub New(ByVal row As goods_return_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As goods_return_masterRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for purchase_bill_detail row events, carrying a purchase_bill_detailRow and
    ''' its DataRowAction.
    ''' </summary>
    Public Class purchase_bill_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As purchase_bill_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' The row and action are stored as given and are never changed after construction.
        ''' </summary>
        Public Sub New(ByVal row As purchase_bill_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As purchase_bill_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for purchase_bill_master row events. Row gives the typed master row and
    ''' Action gives the kind of change.
    ''' </summary>
    Public Class purchase_bill_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As purchase_bill_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' A Nothing row passed here comes back as Nothing from Row.
        ''' </summary>
        Public Sub New(ByVal row As purchase_bill_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As purchase_bill_masterRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for purchase_order_detail row events. It pairs the typed row with its
    ''' DataRowAction.
    ''' </summary>
    Public Class purchase_order_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As purchase_order_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Sets the two read-only values once. No other member of the class writes them.
        ''' </summary>
        Public Sub New(ByVal row As purchase_order_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As purchase_order_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for purchase_order_master row events, with a read-only typed row and action.
    ''' </summary>
    Public Class purchase_order_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As purchase_order_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Stores the purchase_order_masterRow and the action without checking either.
        ''' </summary>
        Public Sub New(ByVal row As purchase_order_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As purchase_order_masterRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for purchase_payment_detail row events. Row is a purchase_payment_detailRow
    ''' and Action is its DataRowAction.
    ''' </summary>
    Public Class purchase_payment_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As purchase_payment_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' The row and the action are fixed at construction.
        ''' </summary>
        Public Sub New(ByVal row As purchase_payment_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As purchase_payment_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event argument for purchase_payment_masterDataTable's four events, giving handlers the typed
    ''' payment row and the DataRowAction.
    ''' </summary>
    Public Class purchase_payment_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As purchase_payment_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Keeps the row and action as passed, so Row returns the very row object given here.
        ''' </summary>
        Public Sub New(ByVal row As purchase_payment_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As purchase_payment_masterRow
            Get
                Return Me.eventRow
            End Get
        End Property
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

End Class
