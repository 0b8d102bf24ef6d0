' Typed-DataSet members the SalesReportScheme pieces use and no piece declares, as the typed-DataSet generator
' writes them: the row-change event classes and delegates of each table, column fields and properties,
' table events, constructors and counts where a table's pieces lack them.
Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Handler for a change to a schema collection that is passed a CollectionChangeEventArgs. Only
    ''' a removal triggers work; Add and Refresh actions pass through untouched, so cached
    ''' references stay as they were when something is only added.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Removal is the case that can leave a cached table or column reference pointing at an
        ' object no longer in the set, so it alone re-runs InitVars. Removing one table, for
        ' example, reaches here with Action = Remove and refreshes every cached reference, not
        ' just the removed one's.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            ' InitVars re-reads the cached references from the set's current collections, so after
            ' a removal they match what the DataSet now holds.
            Me.InitVars
        End If
    End Sub

    ''' <summary>
    ''' One delegate per table, twenty in all, for the ten master/detail pairs. Each takes the
    ''' sender and that table's own RowChangeEvent class, so a handler receives the row already
    ''' typed rather than a plain DataRow.
    ''' </summary>
    Public Delegate Sub sales_cash_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_cash_detailRowChangeEvent)
    ''' <summary>
    ''' The delegate type of the sales_cash_masterRowChanging and sales_cash_masterRowChanged events
    ''' declared in sales_cash_masterDataTable below; a handler attached to either must match this
    ''' signature.
    ''' </summary>
    Public Delegate Sub sales_cash_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_cash_masterRowChangeEvent)
    Public Delegate Sub sales_delivery_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_delivery_detailRowChangeEvent)
    Public Delegate Sub sales_delivery_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_delivery_masterRowChangeEvent)
    Public Delegate Sub sales_invoice_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_invoice_detailRowChangeEvent)
    Public Delegate Sub sales_invoice_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_invoice_masterRowChangeEvent)
    Public Delegate Sub sales_order_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_order_detailRowChangeEvent)
    Public Delegate Sub sales_order_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_order_masterRowChangeEvent)
    ''' <summary>
    ''' The packing pair follows the same pattern as the other pairs: the detail delegate is paired
    ''' with sales_packing_detailRowChangeEvent and the master delegate with
    ''' sales_packing_masterRowChangeEvent.
    ''' </summary>
    Public Delegate Sub sales_packing_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_packing_detailRowChangeEvent)
    Public Delegate Sub sales_packing_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_packing_masterRowChangeEvent)
    Public Delegate Sub sales_picking_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_picking_detailRowChangeEvent)
    Public Delegate Sub sales_picking_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_picking_masterRowChangeEvent)
    Public Delegate Sub sales_quote_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_quote_detailRowChangeEvent)
    Public Delegate Sub sales_quote_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_quote_masterRowChangeEvent)
    Public Delegate Sub sales_received_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_received_detailRowChangeEvent)
    Public Delegate Sub sales_received_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_received_masterRowChangeEvent)
    Public Delegate Sub sales_return_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_return_detailRowChangeEvent)
    Public Delegate Sub sales_return_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_return_masterRowChangeEvent)
    Public Delegate Sub sales_shipping_detailRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_shipping_detailRowChangeEvent)
    ''' <summary>
    ''' The last of the twenty delegates. The order is by text of the table name, so each detail
    ''' delegate comes before its master, e.g. sales_shipping_detail before sales_shipping_master.
    ''' </summary>
    Public Delegate Sub sales_shipping_masterRowChangeEventHandler(ByVal sender As Object, ByVal e As sales_shipping_masterRowChangeEvent)

    Partial Public Class sales_cash_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_cash_masterRow)

        ''' <summary>
        ''' One private DataColumn field per column of sales_cash_master, exposed read-only through
        ''' the matching xxxColumn properties below. The constructors shown assign none of them; the
        ''' default constructor reaches them through InitClass and the serialization constructor
        ''' through InitVars, so a field read before either has run is Nothing.
        ''' </summary>
        Private columnbill_to As Global.System.Data.DataColumn
        Private columncash_no As Global.System.Data.DataColumn
        Private columncompany_id As Global.System.Data.DataColumn
        Private columncontact As Global.System.Data.DataColumn
        Private columncreator_user As Global.System.Data.DataColumn
        Private columncurrency As Global.System.Data.DataColumn
        Private columncust_code As Global.System.Data.DataColumn
        Private columncust_name As Global.System.Data.DataColumn
        Private columncust_po_no As Global.System.Data.DataColumn
        Private columndelivery_charges As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columnless_deposit As Global.System.Data.DataColumn
        Private columnmodified_datetime As Global.System.Data.DataColumn
        Private columnmodified_user As Global.System.Data.DataColumn
        Private columnnet_amount As Global.System.Data.DataColumn
        Private columnpay_term As Global.System.Data.DataColumn
        Private columnprice_scheme As Global.System.Data.DataColumn
        Private columnremark As Global.System.Data.DataColumn
        Private columnrequest_delivery As Global.System.Data.DataColumn
        ''' <summary>
        ''' Fields are ordered by text, not by number: reserve_col1 is followed by reserve_col10
        ''' through reserve_col15 and only then by reserve_col2 through reserve_col9, because "10"
        ''' sorts before "2" character by character.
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
        Private columnrev_txn_no As Global.System.Data.DataColumn
        Private columnrevision_no As Global.System.Data.DataColumn
        Private columnsales_rep As Global.System.Data.DataColumn
        Private columnship_to As Global.System.Data.DataColumn
        Private columnshiptosame As Global.System.Data.DataColumn
        Private columnstatus As Global.System.Data.DataColumn
        Private columntax_scheme As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columntxn_datetime As Global.System.Data.DataColumn
        Private columntxn_tax_amount As Global.System.Data.DataColumn
        ''' <summary>
        ''' Declared with sales_cash_masterRowChangeEventHandler, so a subscriber gets a
        ''' sales_cash_masterRowChangeEvent with the typed row and its DataRowAction. The Changing
        ''' event is the one named for the moment before the change is applied.
        ''' </summary>
        Public Event sales_cash_masterRowChanging As sales_cash_masterRowChangeEventHandler
        ''' <summary>
        ''' The Changed counterpart uses the same delegate type, so the same handler method can be
        ''' attached to both events and can tell them apart only by which event it was hooked to.
        ''' </summary>
        Public Event sales_cash_masterRowChanged As sales_cash_masterRowChangeEventHandler
        ''' <summary>
        ''' Builds an empty sales_cash_master table for standalone use or for adding to a set. The
        ''' order is fixed: the name is set first, then the column setup runs inside
        ''' BeginInit/EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass runs, so anything InitClass builds already sees the
            ' table named "sales_cash_master". The copy constructor below takes the name from its
            ' source table instead.
            Me.TableName = "sales_cash_master"
            ' BeginInit and EndInit bracket the column setup so the DataTable treats it as one
            ' initialization. EndInit must follow InitClass; if InitClass throws, EndInit is
            ' skipped and the table stays in the initializing state.
            Me.BeginInit
            ' InitClass is where the default constructor gets its columns; neither of the other
            ' constructors calls it.
            Me.InitClass
            ' EndInit closes the initialization opened two lines up. Keeping the pair balanced
            ' matters when editing this constructor: a second BeginInit without a matching EndInit
            ' would leave the table mid-initialization.
            Me.EndInit
        End Sub
        ''' <summary>
        ''' Builds a typed table from a plain DataTable's settings. Only its name, case rule,
        ''' locale, namespace, prefix and minimum capacity are copied, not its columns or rows. It
        ''' is Friend, so only code in this assembly can call it.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' The name is copied as it stands, so the new table is named after the source rather
            ' than fixed to "sales_cash_master".
            Me.TableName = table.TableName
            ' The source must belong to a DataSet: table.DataSet is read in this test and the two
            ' after it, so a table with no DataSet raises a NullReferenceException here. The case
            ' rule is copied only when the table overrides its set's, e.g. set False and table
            ' True copies True.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their culture-name text, e.g. a table at "th-TH" inside a
            ' set at "en-US" differs and is copied. When the two names match, the new table keeps
            ' the locale it got on construction.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' As with case and locale, the namespace is copied only when the source table's
            ' differs from its DataSet's; an equal namespace is left as the new table's default.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally, with no comparison against
            ' the DataSet, unlike the three settings above.
            Me.Prefix = table.Prefix
            ' MinimumCapacity is the row count the source table reserved room for; copying it
            ' gives the new table the same starting allocation.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' Deserialization constructor. The base DataTable constructor restores the table from the
        ''' SerializationInfo, but the private column fields of this class are not part of that
        ''' data, so they are filled afterwards.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' Without this call every xxxColumn property of a deserialized table would return
            ' Nothing even though the table's Columns collection holds the restored columns.
            Me.InitVars
        End Sub
        ''' <summary>
        ''' Each column property hands back the cached field, not a lookup in Columns by name, so it
        ''' is only as current as the last InitClass or InitVars run; after a column is removed from
        ''' Columns the field can still return the old object.
        ''' </summary>
        Public ReadOnly Property bill_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_to
            End Get
        End Property
        Public ReadOnly Property cash_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncash_no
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
        Public ReadOnly Property cust_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_code
            End Get
        End Property
        Public ReadOnly Property cust_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_name
            End Get
        End Property
        Public ReadOnly Property cust_po_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_po_no
            End Get
        End Property
        Public ReadOnly Property delivery_chargesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndelivery_charges
            End Get
        End Property
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        Public ReadOnly Property less_depositColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnless_deposit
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
        Public ReadOnly Property pay_termColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpay_term
            End Get
        End Property
        Public ReadOnly Property price_schemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_scheme
            End Get
        End Property
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        Public ReadOnly Property request_deliveryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrequest_delivery
            End Get
        End Property
        ''' <summary>
        ''' The properties follow the same text order as the fields: reserve_col10 to reserve_col15
        ''' come before reserve_col1, then reserve_col2 to reserve_col9, because here
        ''' "reserve_col10Column" sorts before "reserve_col1Column".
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
        Public ReadOnly Property sales_repColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsales_rep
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
        Public ReadOnly Property statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus
            End Get
        End Property
        Public ReadOnly Property tax_schemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntax_scheme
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
        Public ReadOnly Property txn_tax_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_tax_amount
            End Get
        End Property
        ''' <summary>
        ''' Browsable(false) hides Count from property grids in designers, where the row count of a
        ''' live table is not a setting to edit.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Count is Rows.Count, which includes rows marked Deleted until AcceptChanges
                ' removes them; a table with 3 rows, one of them deleted, reports 3 until then.
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Default property, so a caller writes table(0) to get the first row typed as
        ''' sales_cash_masterRow. Valid indexes run from 0 to Count - 1; any other index makes the
        ''' Rows indexer throw IndexOutOfRangeException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As sales_cash_masterRow
            Get
                ' The cast turns the stored DataRow into the typed row; it succeeds for rows of
                ' this table's row type and throws InvalidCastException for any other DataRow
                ' class.
                Return CType(Me.Rows(index),sales_cash_masterRow)
            End Get
        End Property
    End Class

    Partial Public Class sales_delivery_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_delivery_detailRow)

        ''' <summary>
        ''' Column fields of sales_delivery_detail. Cost and Total come first because the order is
        ''' by character code and upper-case letters sort before lower-case, so "Cost" precedes
        ''' "acc_code_cust".
        ''' </summary>
        Private columnCost As Global.System.Data.DataColumn
        Private columnTotal As Global.System.Data.DataColumn
        Private columnacc_code_cust As Global.System.Data.DataColumn
        ''' <summary>
        ''' The currency columns come in sets of code, denominator, operator and type:
        ''' additional_charges_, currency_ and local_currency_ each have all four, and currency_
        ''' also has currency_rate_rounding.
        ''' </summary>
        Private columnacc_name_cust As Global.System.Data.DataColumn
        Private columnaccess_rate As Global.System.Data.DataColumn
        Private columnadditional_charges_currency_code As Global.System.Data.DataColumn
        Private columnadditional_charges_rate_denom As Global.System.Data.DataColumn
        Private columnadditional_charges_rate_op As Global.System.Data.DataColumn
        Private columnadditional_charges_rate_type As Global.System.Data.DataColumn
        Private columnaddress As Global.System.Data.DataColumn
        Private columnagent_code As Global.System.Data.DataColumn
        Private columnbill_to_cust_name As Global.System.Data.DataColumn
        Private columncarrier_code As Global.System.Data.DataColumn
        Private columncurrency_code As Global.System.Data.DataColumn
        Private columncurrency_rate_denom As Global.System.Data.DataColumn
        Private columncurrency_rate_op As Global.System.Data.DataColumn
        Private columncurrency_rate_rounding As Global.System.Data.DataColumn
        Private columncurrency_rate_type As Global.System.Data.DataColumn
        Private columndelivery_date As Global.System.Data.DataColumn
        Private columndelivery_loc As Global.System.Data.DataColumn
        Private columndelivery_method_code As Global.System.Data.DataColumn
        Private columndelivery_no As Global.System.Data.DataColumn
        Private columndelivery_order_no As Global.System.Data.DataColumn
        Private columndelivery_remark As Global.System.Data.DataColumn
        ''' <summary>
        ''' item_qty and item_remark sit between delivery_remark and local_currency_code only
        ''' because of the text order; nothing in the ordering groups them with other line fields.
        ''' </summary>
        Private columnitem_qty As Global.System.Data.DataColumn
        Private columnitem_remark As Global.System.Data.DataColumn
        Private columnlocal_currency_code As Global.System.Data.DataColumn
        Private columnlocal_currency_rate_denom As Global.System.Data.DataColumn
        Private columnlocal_currency_rate_op As Global.System.Data.DataColumn
        Private columnlocal_currency_rate_type As Global.System.Data.DataColumn
        ''' <summary>
        ''' The sales_*_code fields close the list because "sales_" sorts after every other name
        ''' here; no column in this table sorts after sales_project_code.
        ''' </summary>
        Private columnsales_dept_code As Global.System.Data.DataColumn
        Private columnsales_division_code As Global.System.Data.DataColumn
        Private columnsales_job_code As Global.System.Data.DataColumn
        Private columnsales_location_code As Global.System.Data.DataColumn
        Private columnsales_project_code As Global.System.Data.DataColumn
    End Class

    Partial Public Class sales_delivery_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_delivery_masterRow)

        ''' <summary>
        ''' Column fields of sales_delivery_master, named as they stand, double underscores
        ''' included. bill_to__address1 to bill_to__address4 and own__address1 to own__address2 are
        ''' separate columns.
        ''' </summary>
        Private columnbill_to__address1 As Global.System.Data.DataColumn
        Private columnbill_to__address2 As Global.System.Data.DataColumn
        Private columnbill_to__address3 As Global.System.Data.DataColumn
        Private columnbill_to__address4 As Global.System.Data.DataColumn
        Private columncanceled_reason As Global.System.Data.DataColumn
        Private columncustomer_code As Global.System.Data.DataColumn
        Private columncustomer_name As Global.System.Data.DataColumn
        Private columnfrom_branch_code As Global.System.Data.DataColumn
        Private columnfrom_branch_desc As Global.System.Data.DataColumn
        ''' <summary>
        ''' issue_branch_code and issue_branch_desc, like from_branch_ and to_branch_, come as code
        ''' and desc pairs sorted by their prefix.
        ''' </summary>
        Private columnissue_branch_code As Global.System.Data.DataColumn
        Private columnissue_branch_desc As Global.System.Data.DataColumn
        Private columnown__address1 As Global.System.Data.DataColumn
        Private columnown__address2 As Global.System.Data.DataColumn
        Private columnowner_code As Global.System.Data.DataColumn
        Private columnowner_name As Global.System.Data.DataColumn
        ''' <summary>
        ''' The rev_ fields sort together: rev_cancelled, rev_doc_date, rev_doc_no, rev_doc_seq,
        ''' rev_reference, rev_resident_id, rev_status and rev_txn_date.
        ''' </summary>
        Private columnrev_cancelled As Global.System.Data.DataColumn
        Private columnrev_doc_date As Global.System.Data.DataColumn
        Private columnrev_doc_no As Global.System.Data.DataColumn
        Private columnrev_doc_seq As Global.System.Data.DataColumn
        Private columnrev_reference As Global.System.Data.DataColumn
        Private columnrev_resident_id As Global.System.Data.DataColumn
        Private columnrev_status As Global.System.Data.DataColumn
        Private columnrev_txn_date As Global.System.Data.DataColumn
        Private columnto_branch_code As Global.System.Data.DataColumn
        Private columnto_branch_desc As Global.System.Data.DataColumn
        ''' <summary>
        ''' The fields from here to the end of the class start with "xxx", which sorts them after
        ''' every other name. Most end in "__UI_PROPERTY_NAME"; xxxfrom_branch_resident_code and
        ''' xxxto_branch_resident_code do not.
        ''' </summary>
        Private columnxxxbalance_qty__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxbill_to_address__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxcanceled_date__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxdoc_date__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxdoc_ref__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxexp_date__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxfrom_branch_resident_code As Global.System.Data.DataColumn
        Private columnxxxfrom_resident_desc__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxto_branch_resident_code As Global.System.Data.DataColumn
        Private columnxxxto_branch_resident_desc__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxtotal_amount__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        ''' <summary>
        ''' xxxtotal_amount__, xxxtotal_base_qty__ and xxxtotal_qty__UI_PROPERTY_NAME are three
        ''' separate columns and each needs its own field here.
        ''' </summary>
        Private columnxxxtotal_base_qty__UI_PROPERTY_NAME As Global.System.Data.DataColumn
        Private columnxxxtotal_qty__UI_PROPERTY_NAME As Global.System.Data.DataColumn
    End Class

    Partial Public Class sales_invoice_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_invoice_masterRow)

        ''' <summary>
        ''' Column fields of sales_invoice_master. columnSnyb6q8oh comes first because its name
        ''' starts with a capital letter, which sorts before the lower-case names that follow.
        ''' </summary>
        Private columnSnyb6q8oh As Global.System.Data.DataColumn
        Private columnarea_code As Global.System.Data.DataColumn
        Private columnattn_person As Global.System.Data.DataColumn
        Private columnbill_to As Global.System.Data.DataColumn
        Private columncash_settlement_discount As Global.System.Data.DataColumn
        Private columncash_settlement_discount_percent As Global.System.Data.DataColumn
        Private columncompany_id As Global.System.Data.DataColumn
        Private columncontact As Global.System.Data.DataColumn
        Private columncurrency As Global.System.Data.DataColumn
        Private columncust_po_no As Global.System.Data.DataColumn
        ''' <summary>
        ''' cust_po_no and customer_po, invoice_date and invoice_date2, and remark and remark2 are
        ''' distinct columns, each with its own field.
        ''' </summary>
        Private columncustomer_po As Global.System.Data.DataColumn
        Private columndeleted As Global.System.Data.DataColumn
        Private columndeliver_date As Global.System.Data.DataColumn
        Private columndeliver_number As Global.System.Data.DataColumn
        Private columndelivery_charges As Global.System.Data.DataColumn
        Private columndelivery_date As Global.System.Data.DataColumn
        Private columndelivery_point As Global.System.Data.DataColumn
        ''' <summary>
        ''' The deposit_ group sorts together: deposit_add_chg, deposit_amount, deposit_disc_amt,
        ''' deposit_perc, deposit_remark and deposit_revision.
        ''' </summary>
        Private columndeposit_add_chg As Global.System.Data.DataColumn
        Private columndeposit_amount As Global.System.Data.DataColumn
        Private columndeposit_disc_amt As Global.System.Data.DataColumn
        Private columndeposit_perc As Global.System.Data.DataColumn
        Private columndeposit_remark As Global.System.Data.DataColumn
        Private columndeposit_revision As Global.System.Data.DataColumn
        Private columnexcludes_vat As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columnforeign_currency_amount2 As Global.System.Data.DataColumn
        Private columngrn_number As Global.System.Data.DataColumn
        Private columninvoice_amount As Global.System.Data.DataColumn
        Private columninvoice_date As Global.System.Data.DataColumn
        Private columninvoice_date2 As Global.System.Data.DataColumn
        Private columninvoice_revision As Global.System.Data.DataColumn
        Private columnis_flag_invoice As Global.System.Data.DataColumn
        Private columnless_deposit As Global.System.Data.DataColumn
        Private columnmemo_number As Global.System.Data.DataColumn
        Private columnmultiple_sono As Global.System.Data.DataColumn
        Private columnnet_amount As Global.System.Data.DataColumn
        Private columnpay_term As Global.System.Data.DataColumn
        Private columnpayment_mode As Global.System.Data.DataColumn
        Private columnpo_date As Global.System.Data.DataColumn
        Private columnprint_count As Global.System.Data.DataColumn
        Private columnproject_code As Global.System.Data.DataColumn
        Private columnreceive_amount As Global.System.Data.DataColumn
        Private columnreference_no As Global.System.Data.DataColumn
        Private columnremark As Global.System.Data.DataColumn
        Private columnremark2 As Global.System.Data.DataColumn
        ''' <summary>
        ''' reserve_col1 to reserve_col15 follow the same text order as in sales_cash_master: 1,
        ''' then 10 to 15, then 2 to 9.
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
        Private columnrevision As Global.System.Data.DataColumn
        ''' <summary>
        ''' sales_invoice_master_id, sales_rep and sales_representative sort in that order because
        ''' "sales_invoice" comes before "sales_rep" and "sales_rep" before "sales_representative".
        ''' </summary>
        Private columnsales_invoice_master_id As Global.System.Data.DataColumn
        Private columnsales_rep As Global.System.Data.DataColumn
        Private columnsales_representative As Global.System.Data.DataColumn
        Private columnship_to As Global.System.Data.DataColumn
        Private columnship_via As Global.System.Data.DataColumn
        Private columnshiptosame As Global.System.Data.DataColumn
        Private columnso_number As Global.System.Data.DataColumn
        Private columnso_ref_no As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columnterm As Global.System.Data.DataColumn
        Private columnto_deposit As Global.System.Data.DataColumn
        Private columntxn_tax_amount As Global.System.Data.DataColumn
        ''' <summary>
        ''' withholding_tax and withholding_tax_percent close the list; no name in this table sorts
        ''' after them.
        ''' </summary>
        Private columnwithholding_tax As Global.System.Data.DataColumn
        Private columnwithholding_tax_percent As Global.System.Data.DataColumn
    End Class

    Partial Public Class sales_order_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_order_masterRow)

        ''' <summary>
        ''' Column fields of sales_order_master. The list matches sales_cash_master's except for
        ''' add_date and create_date, so_no in place of cash_no, and status_id in place of status.
        ''' </summary>
        Private columnadd_date As Global.System.Data.DataColumn
        Private columnbill_to As Global.System.Data.DataColumn
        Private columncompany_id As Global.System.Data.DataColumn
        Private columncontact As Global.System.Data.DataColumn
        Private columncreate_date As Global.System.Data.DataColumn
        Private columncreator_user As Global.System.Data.DataColumn
        Private columncurrency As Global.System.Data.DataColumn
        Private columncust_code As Global.System.Data.DataColumn
        Private columncust_name As Global.System.Data.DataColumn
        Private columncust_po_no As Global.System.Data.DataColumn
        Private columndelivery_charges As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columnless_deposit As Global.System.Data.DataColumn
        Private columnmodified_datetime As Global.System.Data.DataColumn
        Private columnmodified_user As Global.System.Data.DataColumn
        Private columnnet_amount As Global.System.Data.DataColumn
        Private columnpay_term As Global.System.Data.DataColumn
        Private columnprice_scheme As Global.System.Data.DataColumn
        Private columnremark As Global.System.Data.DataColumn
        Private columnrequest_delivery As Global.System.Data.DataColumn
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
        Private columnsales_rep As Global.System.Data.DataColumn
        Private columnship_to As Global.System.Data.DataColumn
        Private columnshiptosame As Global.System.Data.DataColumn
        ''' <summary>
        ''' so_no sits between shiptosame and status_id by text order, where sales_cash_master has
        ''' cash_no near the top of its list.
        ''' </summary>
        Private columnso_no As Global.System.Data.DataColumn
        Private columnstatus_id As Global.System.Data.DataColumn
        Private columntax_scheme As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columntxn_datetime As Global.System.Data.DataColumn
        Private columntxn_tax_amount As Global.System.Data.DataColumn
        ''' <summary>
        ''' Builds an empty sales_order_master table the same way the sales_cash_master constructor
        ''' does: name first, then InitClass between BeginInit and EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The table name is fixed to "sales_order_master" here; the copy constructor below
            ' takes the source table's name instead.
            Me.TableName = "sales_order_master"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        ''' <summary>
        ''' Same copying as the sales_cash_master copy constructor: settings only, no columns or
        ''' rows, and the source must belong to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' The case rule is copied only when the table's differs from its DataSet's, e.g. set
            ' False and table True copies True.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture-name text; when equal, the new table keeps its own
            ' default.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            ' The namespace is copied only when it differs from the DataSet's.
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied whatever their values.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' Deserialization constructor: the base DataTable restores the table, and the private
        ''' column fields are filled afterwards.
        ''' </summary>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' InitVars fills the column fields after deserialization, since the base constructor
            ' restores only the DataTable's own data.
            Me.InitVars
        End Sub
        ''' <summary>
        ''' As in sales_cash_master, each property returns the cached field, so it reflects the
        ''' columns as of the last InitClass or InitVars run.
        ''' </summary>
        Public ReadOnly Property bill_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbill_to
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
        Public ReadOnly Property cust_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_code
            End Get
        End Property
        Public ReadOnly Property cust_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_name
            End Get
        End Property
        Public ReadOnly Property cust_po_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncust_po_no
            End Get
        End Property
        Public ReadOnly Property delivery_chargesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndelivery_charges
            End Get
        End Property
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        Public ReadOnly Property less_depositColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnless_deposit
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
        Public ReadOnly Property pay_termColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpay_term
            End Get
        End Property
        Public ReadOnly Property price_schemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprice_scheme
            End Get
        End Property
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremark
            End Get
        End Property
        Public ReadOnly Property request_deliveryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrequest_delivery
            End Get
        End Property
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
        Public ReadOnly Property sales_repColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsales_rep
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
        ''' <summary>
        ''' so_noColumn and status_idColumn are the properties this table has where
        ''' sales_cash_master has cash_noColumn and statusColumn.
        ''' </summary>
        Public ReadOnly Property so_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnso_no
            End Get
        End Property
        Public ReadOnly Property status_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstatus_id
            End Get
        End Property
        Public ReadOnly Property tax_schemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntax_scheme
            End Get
        End Property
        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel
            End Get
        End Property
        ''' <summary>
        ''' txn_datetimeColumn is the last column property of this class; the class has no Count or
        ''' Item members, unlike sales_cash_master.
        ''' </summary>
        Public ReadOnly Property txn_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntxn_datetime
            End Get
        End Property
    End Class

    Partial Public Class sales_picking_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_picking_masterRow)

        ''' <summary>
        ''' Column fields of sales_picking_master, named as they stand. SettlementAmount comes first
        ''' because upper-case letters sort before lower-case ones.
        ''' </summary>
        Private columnSettlementAmount As Global.System.Data.DataColumn
        Private columnattention_org As Global.System.Data.DataColumn
        ''' <summary>
        ''' comp_branch_addr_line1 to line2 and cus_branch_addr_line1 to line3 are separate fields,
        ''' one per address line.
        ''' </summary>
        Private columncomp_branch_addr_line1 As Global.System.Data.DataColumn
        Private columncomp_branch_addr_line2 As Global.System.Data.DataColumn
        Private columncus_branch_addr_line1 As Global.System.Data.DataColumn
        Private columncus_branch_addr_line2 As Global.System.Data.DataColumn
        Private columncus_branch_addr_line3 As Global.System.Data.DataColumn
        Private columncus_branch_no As Global.System.Data.DataColumn
        Private columncus_code As Global.System.Data.DataColumn
        Private columncus_full_address As Global.System.Data.DataColumn
        Private columndate_name As Global.System.Data.DataColumn
        Private columndelivery_man As Global.System.Data.DataColumn
        Private columndelivery_order As Global.System.Data.DataColumn
        Private columndept_name As Global.System.Data.DataColumn
        Private columndue_date As Global.System.Data.DataColumn
        Private columnend_sto_yn_flag As Global.System.Data.DataColumn
        Private columnfax_no As Global.System.Data.DataColumn
        ''' <summary>
        ''' gia_sau_chiet_khau and, further down, tien_chiet_khau and tuy_thoi_giao are column names
        ''' used as they stand; each has its own field like the others.
        ''' </summary>
        Private columngia_sau_chiet_khau As Global.System.Data.DataColumn
        Private columnpacking_slip_rpt As Global.System.Data.DataColumn
        Private columnpay_on As Global.System.Data.DataColumn
        Private columnpicking_yn_flag As Global.System.Data.DataColumn
        Private columnproj_name As Global.System.Data.DataColumn
        Private columnreference As Global.System.Data.DataColumn
        Private columnreg_address As Global.System.Data.DataColumn
        Private columnreg_name As Global.System.Data.DataColumn
        Private columnreg_no As Global.System.Data.DataColumn
        Private columnreg_tax_no As Global.System.Data.DataColumn
        Private columnsale_code As Global.System.Data.DataColumn
        Private columnsales_man As Global.System.Data.DataColumn
        Private columnsales_order As Global.System.Data.DataColumn
        Private columnsee_doc_no As Global.System.Data.DataColumn
        Private columnsee_locn As Global.System.Data.DataColumn
        ''' <summary>
        ''' sluysg is a column name used as it stands, placed between see_locn and spot_statement by
        ''' text order.
        ''' </summary>
        Private columnsluysg As Global.System.Data.DataColumn
        Private columnspot_statement As Global.System.Data.DataColumn
        Private columnstatement As Global.System.Data.DataColumn
        Private columntien_chiet_khau As Global.System.Data.DataColumn
        Private columntot_txn_amount As Global.System.Data.DataColumn
        Private columntuy_thoi_giao As Global.System.Data.DataColumn
        ''' <summary>
        ''' txn_date and txn_no close the list; no name in this table sorts after them.
        ''' </summary>
        Private columntxn_date As Global.System.Data.DataColumn
        Private columntxn_no As Global.System.Data.DataColumn
    End Class

    Partial Public Class sales_quote_detailRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Called with a DataRowBuilder, which only the DataTable machinery supplies when it
        ''' creates a row, so application code gets a sales_quote_detailRow from the table rather
        ''' than through New.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cast to its typed class and kept, so later typed access does not
            ' need to cast again. If the row belongs to a table of any other class, the cast
            ' throws InvalidCastException and the row is never created.
            Me.tablesales_quote_detail = CType(Me.Table,sales_quote_detailDataTable)
        End Sub
    End Class

    Partial Public Class sales_quote_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_quote_masterRow)

        ''' <summary>
        ''' Column fields of sales_quote_master. Item_Location_Detail, Project_No and TAX_AMOUNT1
        ''' come first because they start with capitals; TAX_AMOUNT1 and tax_amount are different
        ''' columns with separate fields.
        ''' </summary>
        Private columnItem_Location_Detail As Global.System.Data.DataColumn
        Private columnProject_No As Global.System.Data.DataColumn
        Private columnTAX_AMOUNT1 As Global.System.Data.DataColumn
        Private columnbranch_name As Global.System.Data.DataColumn
        Private columncash_disc_amount As Global.System.Data.DataColumn
        Private columnchk_stock_date As Global.System.Data.DataColumn
        Private columncompany_id As Global.System.Data.DataColumn
        Private columncontact As Global.System.Data.DataColumn
        Private columncredit_note_no As Global.System.Data.DataColumn
        Private columncurrency As Global.System.Data.DataColumn
        Private columncurrency_rate As Global.System.Data.DataColumn
        Private columncust_po_no As Global.System.Data.DataColumn
        Private columncustomer_po_no As Global.System.Data.DataColumn
        Private columndebit_note_no As Global.System.Data.DataColumn
        Private columndeliver_order_printed As Global.System.Data.DataColumn
        Private columndelivery_charges As Global.System.Data.DataColumn
        Private columndelivery_first_printed As Global.System.Data.DataColumn
        Private columndelivery_order_no As Global.System.Data.DataColumn
        ''' <summary>
        ''' disp1 to disp8 number up to 8 only, so their text order matches their numeric order,
        ''' unlike reserve_col1 to reserve_col15.
        ''' </summary>
        Private columndisp1 As Global.System.Data.DataColumn
        Private columndisp2 As Global.System.Data.DataColumn
        Private columndisp3 As Global.System.Data.DataColumn
        Private columndisp4 As Global.System.Data.DataColumn
        Private columndisp5 As Global.System.Data.DataColumn
        Private columndisp6 As Global.System.Data.DataColumn
        Private columndisp7 As Global.System.Data.DataColumn
        Private columndisp8 As Global.System.Data.DataColumn
        Private columnentity_id As Global.System.Data.DataColumn
        Private columnfax As Global.System.Data.DataColumn
        Private columnid As Global.System.Data.DataColumn
        Private columninclusive_tax As Global.System.Data.DataColumn
        Private columnless_deposit As Global.System.Data.DataColumn
        Private columnmodified_date As Global.System.Data.DataColumn
        Private columnnet_amount As Global.System.Data.DataColumn
        Private columnold_ref_txn_no As Global.System.Data.DataColumn
        ''' <summary>
        ''' p_disc_amount, sd_disc_amount and cash_disc_amount are three different columns, each
        ''' with its own field.
        ''' </summary>
        Private columnp_disc_amount As Global.System.Data.DataColumn
        Private columnpay_term As Global.System.Data.DataColumn
        Private columnpay_term_id As Global.System.Data.DataColumn
        Private columnprice_scheme As Global.System.Data.DataColumn
        Private columnprint_date As Global.System.Data.DataColumn
        Private columnquote_date As Global.System.Data.DataColumn
        Private columnref_txn_no As Global.System.Data.DataColumn
        Private columnremark As Global.System.Data.DataColumn
        Private columnremark1 As Global.System.Data.DataColumn
        Private columnrequest_delivery As Global.System.Data.DataColumn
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
        Private columnsales_invoice_no As Global.System.Data.DataColumn
        Private columnsales_order_no As Global.System.Data.DataColumn
        Private columnsales_rep As Global.System.Data.DataColumn
        ''' <summary>
        ''' sales_rep and sales_rep_id, and pay_term and pay_term_id, are separate columns, each
        ''' with its own field.
        ''' </summary>
        Private columnsales_rep_id As Global.System.Data.DataColumn
        Private columnsd_disc_amount As Global.System.Data.DataColumn
        Private columnship_to As Global.System.Data.DataColumn
        Private columnshiptosame As Global.System.Data.DataColumn
        Private columntax_amount As Global.System.Data.DataColumn
        Private columntax_scheme_id As Global.System.Data.DataColumn
        Private columntel As Global.System.Data.DataColumn
        Private columntotal_amount As Global.System.Data.DataColumn
        Private columntotal_item_discount As Global.System.Data.DataColumn
        Private columntxn_date As Global.System.Data.DataColumn
        Private columntxn_tax_amount As Global.System.Data.DataColumn
        Private columnuser_code As Global.System.Data.DataColumn
        Private columnvoided As Global.System.Data.DataColumn
        ''' <summary>
        ''' warehouse_id closes the list; no name in this table sorts after it.
        ''' </summary>
        Private columnwarehouse_id As Global.System.Data.DataColumn
    End Class

    ''' <summary>
    ''' Event data for a change to a sales_cash_detail row. The row and the action are set once in
    ''' the constructor and exposed only through read-only properties, so a handler can read them
    ''' but not swap them.
    ''' </summary>
    Public Class sales_cash_detailRowChangeEvent
        Inherits Global.System.EventArgs
        ''' <summary>
        ''' The row the change applies to, kept in its typed form so handlers need no cast.
        ''' </summary>
        Private eventRow As sales_cash_detailRow
        ''' <summary>
        ''' The kind of change, as a DataRowAction value such as Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' Stores both arguments as given; a Nothing row is stored as Nothing and handed back by
        ''' Row.
        ''' </summary>
        Public Sub New(ByVal row As sales_cash_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        ''' <summary>
        ''' Returns the same row object passed to the constructor.
        ''' </summary>
        Public ReadOnly Property Row() As sales_cash_detailRow
            Get
                Return Me.eventRow
            End Get
        End Property
        ''' <summary>
        ''' Returns the action passed to the constructor, e.g. DataRowAction.Add when the row is
        ''' being added.
        ''' </summary>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Event data for sales_cash_master, and the type sales_cash_masterRowChanging and
    ''' sales_cash_masterRowChanged pass to their handlers. The row and action are fixed at
    ''' construction.
    ''' </summary>
    Public Class sales_cash_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_cash_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        ''' <summary>
        ''' The row and action are stored unchanged; the class makes no check of either.
        ''' </summary>
        Public Sub New(ByVal row As sales_cash_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_cash_masterRow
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
    ''' Event data for sales_delivery_detail rows, with the same read-only row-and-action pair as
    ''' the other RowChangeEvent classes.
    ''' </summary>
    Public Class sales_delivery_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_delivery_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_delivery_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_delivery_detailRow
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
    ''' Event data for sales_delivery_master rows; Row is typed as sales_delivery_masterRow, so
    ''' handlers read the master's fields directly.
    ''' </summary>
    Public Class sales_delivery_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_delivery_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_delivery_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_delivery_masterRow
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
    ''' Event data for sales_invoice_detail rows, carrying the typed row and its DataRowAction.
    ''' </summary>
    Public Class sales_invoice_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_invoice_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_invoice_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_invoice_detailRow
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
    ''' Event data for sales_invoice_master rows, matched to
    ''' sales_invoice_masterRowChangeEventHandler.
    ''' </summary>
    Public Class sales_invoice_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_invoice_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_invoice_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_invoice_masterRow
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
    ''' Event data for sales_order_detail rows; like the others, it holds only the row and the
    ''' action.
    ''' </summary>
    Public Class sales_order_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_order_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_order_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_order_detailRow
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
    ''' Event data for sales_order_master rows; handlers read Action to tell, for example, an Add
    ''' from a Delete.
    ''' </summary>
    Public Class sales_order_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_order_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_order_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_order_masterRow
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
    ''' Event data for sales_packing_detail rows, matched to
    ''' sales_packing_detailRowChangeEventHandler.
    ''' </summary>
    Public Class sales_packing_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_packing_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_packing_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_packing_detailRow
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
    ''' Event data for sales_packing_master rows, matched to
    ''' sales_packing_masterRowChangeEventHandler.
    ''' </summary>
    Public Class sales_packing_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_packing_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_packing_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_packing_masterRow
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
    ''' Event data for sales_picking_detail rows, with the typed row and its DataRowAction fixed at
    ''' construction.
    ''' </summary>
    Public Class sales_picking_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_picking_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_picking_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_picking_detailRow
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
    ''' Event data for sales_picking_master rows; Row returns the sales_picking_masterRow given to
    ''' the constructor.
    ''' </summary>
    Public Class sales_picking_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_picking_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_picking_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_picking_masterRow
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
    ''' Event data for sales_quote_detail rows, the row type whose constructor caches its typed
    ''' table above.
    ''' </summary>
    Public Class sales_quote_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_quote_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_quote_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_quote_detailRow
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
    ''' Event data for sales_quote_master rows, matched to sales_quote_masterRowChangeEventHandler.
    ''' </summary>
    Public Class sales_quote_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_quote_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_quote_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_quote_masterRow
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
    ''' Event data for sales_received_detail rows, carrying the typed row and its action.
    ''' </summary>
    Public Class sales_received_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_received_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_received_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_received_detailRow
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
    ''' Event data for sales_received_master rows, matched to
    ''' sales_received_masterRowChangeEventHandler.
    ''' </summary>
    Public Class sales_received_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_received_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_received_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_received_masterRow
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
    ''' Event data for sales_return_detail rows, with the same immutable row-and-action pair.
    ''' </summary>
    Public Class sales_return_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_return_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_return_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_return_detailRow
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
    ''' Event data for sales_return_master rows, matched to
    ''' sales_return_masterRowChangeEventHandler.
    ''' </summary>
    Public Class sales_return_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_return_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_return_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_return_masterRow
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
    ''' Event data for sales_shipping_detail rows, matched to
    ''' sales_shipping_detailRowChangeEventHandler.
    ''' </summary>
    Public Class sales_shipping_detailRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_shipping_detailRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_shipping_detailRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_shipping_detailRow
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
    ''' Event data for sales_shipping_master rows, the last of the twenty RowChangeEvent classes,
    ''' one for each delegate declared above.
    ''' </summary>
    Public Class sales_shipping_masterRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As sales_shipping_masterRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As sales_shipping_masterRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As sales_shipping_masterRow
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
