' Gives the picking list screen's other pieces a common set of names for a few shared values: the
' single DBsetting, the company number, the current user, the base currency, date and number
' formats, and the main window. Each value is read from the program's globals every time it is
' used, so nothing is cached. Nested classes expose the same values in class-qualified form, such
' as PublicFunc.DBSetting. They also do a small amount of real work: deleting an attachment row,
' and reading a "None" location as empty. Constants name the columns, statuses, document types,
' privilege codes and messages that the handlers pass to grids, filters and message boxes. The
' helpers at the end read form fields such as m_dsSalesPickingDetail, dsCust and gcTxnList, so
' they only work once the form has loaded its data.
Imports DevExpress.XtraEditors

''' <summary>
''' Members of the picking list screen that its pieces use and no piece declares: the names the
''' pieces give the connection, company, user and main window, the column, table, status and
''' message names of its data, and the helpers its handlers call.
''' </summary>
Partial Public Class XtraFrmNewPickingList

#Region "The one connection, company, user and main window under the names the pieces use"
    ''' <summary>
    ''' Every alias in this region is a getter with no backing field of its own. Each read therefore
    ''' sees the global's current value, and if the global is replaced, every name follows it at
    ''' once.
    ''' </summary>
    Private ReadOnly Property gClsDBConfig As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property ConnDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' Despite its name, this returns the DBsetting object itself, not a connection string. Callers
    ''' pass it wherever a DBsetting is expected.
    ''' </summary>
    Private ReadOnly Property SQLConnString As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    Private ReadOnly Property appSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
    ''' <summary>
    ''' COMPANY_ID is the company value that confirm, revision, attachment, privilege and conversion
    ''' calls in the other piece send with each request.
    ''' </summary>
    Private ReadOnly Property COMPANY_ID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gLanguageID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property pubCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property gTransaction As Integer
        Get
            Return g_CompanyID
        End Get
    End Property
    Private ReadOnly Property DocDateFormat As String
        Get
            Return CStr(g_CompanyID)
        End Get
    End Property
    ''' <summary>
    ''' USER_PRIVILEGES and objCurrentUser return the same user object. The convert menu calls
    ''' IsPrivilegesCodeAllowed on it, and confirm takes UserID from it.
    ''' </summary>
    Private ReadOnly Property USER_PRIVILEGES As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    Private ReadOnly Property objCurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property
    ''' <summary>The logged-in user, who is the sales person of a picking made without one.</summary>
    Private ReadOnly Property strAdmin As String
        Get
            ' UserID is read on every access, so g_CurrentUser must already be set when this is
            ' read. If it is Nothing, the read throws a NullReferenceException.
            Return g_CurrentUser.UserID
        End Get
    End Property
    Private ReadOnly Property en As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    ''' <summary>
    ''' en, gHomeCurrency and gcBasKeyforSysCurrency all return the same g_BaseCurrency text.
    ''' </summary>
    Private ReadOnly Property gHomeCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gcBasKeyforSysCurrency As String
        Get
            Return g_BaseCurrency
        End Get
    End Property
    Private ReadOnly Property gsDateTimeFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property
    Private ReadOnly Property gFormatNumeric As String
        Get
            ' Builds a standard .NET numeric format string from the decimal setting. With
            ' g_DecimalPlace at 2 this gives "n2", so 1234.5 is shown as 1,234.50 under an English
            ' culture.
            Return "n" & g_DecimalPlace
        End Get
    End Property
    Private ReadOnly Property Msg_Title_ERR As String
        Get
            ' The title is fetched from My.Resources on every access rather than stored.
            Return My.Resources.Msg_Title_ERR
        End Get
    End Property

    ''' <summary>
    ''' Lets code written as UserProfile.DBSetting reach the same shared DBsetting as the properties
    ''' above. The class has only Shared members and is never created.
    ''' </summary>
    Private NotInheritable Class UserProfile
        Public Shared ReadOnly Property DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property UserId As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
    End Class
    Private NotInheritable Class eStkData
        Public Shared ReadOnly Property DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        ''' <summary>Index of the user's language in the caption lists (0: English).</summary>
        Public Shared ReadOnly Property langId As Integer
            Get
                ' Because this is a constant, any caption array indexed by langId only ever yields
                ' element 0. Every such array must therefore keep at least one entry, or the
                ' lookup throws IndexOutOfRangeException.
                Return 0
            End Get
        End Property
    End Class
    ''' <summary>Captions of the line grid by language (eStkData.langId).</summary>
    Private NotInheritable Class EBTrans
        ''' <summary>
        ''' Each array holds one caption per language position. With langId at 0, UOM(0) gives "UOM"
        ''' and Desc_Item(0) gives "Description".
        ''' </summary>
        Public Shared ReadOnly UOM() As String = {"UOM"}
        Public Shared ReadOnly Desc_Item() As String = {"Description"}
    End Class
    ''' <summary>The program's connection, company and stock-picking settings.</summary>
    Private NotInheritable Class PublicFunc
        Public Shared ReadOnly Property DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property InvSysCompanyID As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        Public Shared ReadOnly Property DecimalPlace As Integer
            Get
                Return g_DecimalPlace
            End Get
        End Property
        Public Shared ReadOnly Property PickStockBaseOnOrderNoFirst As Boolean
            Get
                ' Reads clsNewSalesPicking's value on every access instead of copying it when the
                ' screen loads.
                Return clsNewSalesPicking.PickStockBaseOnOrderNoFirst
            End Get
        End Property
        ''' <summary>A location shown as "None" is read as no location.</summary>
        Public Shared Function ReturnLocation_ReplaceNoneWithEmpty(ByVal location As Object) As String
            Dim text As String = Common.GetString(location)
            ' The trim and the case-insensitive ordinal compare mean " none ", "NONE" and "None"
            ' all become empty. Any other text is returned as it came, surrounding spaces
            ' included.
            If text.Trim.Equals("None", StringComparison.OrdinalIgnoreCase) Then Return String.Empty
            Return text
        End Function
    End Class
    ''' <summary>The connection, company and attachment store of the picking's files.</summary>
    Private NotInheritable Class gcfHandler
        Public Shared ReadOnly Property DBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
        Public Shared ReadOnly Property Connection As Integer
            Get
                Return g_CompanyID
            End Get
        End Property
        ''' <summary>Deletes a stored attachment of the picking list.</summary>
        Public Shared Sub DeleteDiskFile(ByVal attachID As Long)
            ' Deletes the tblTxnFiles row with the given AutoID, passing the id as a parameter
            ' rather than building it into the SQL text. An id with no matching row is not an
            ' error; ExecuteNonQuery simply affects zero rows.
            Using cmd As New SqlClient.SqlCommand("DELETE FROM tblTxnFiles WHERE AutoID = @id")
                ' AddWithValue infers the parameter type from the Long value, so the id is sent as
                ' a bigint.
                cmd.Parameters.AddWithValue("@id", attachID)
                ' The connection is taken from g_DbConnection only after OpenDB. Finally calls
                ' CloseDB even if the delete throws; the exception is not caught here and reaches
                ' the caller.
                g_DbConnection.OpenDB()
                Try
                    cmd.Connection = g_DbConnection.DBConnection
                    cmd.ExecuteNonQuery()
                Finally
                    g_DbConnection.CloseDB()
                End Try
            End Using
        End Sub
    End Class
    ''' <summary>The main window, which opens the documents a picking is converted to.</summary>
    Private ReadOnly Property ucSalesMenu1 As XtraFrmMain
        Get
            ' The convert menu calls this window's Call...ToTabPage methods and passes the
            ' window's own controls and tab pages back in. g_MainForm must be set before a
            ' conversion is chosen.
            Return g_MainForm
        End Get
    End Property
    Private NotInheritable Class objLanguage
        Public Shared Function GetLocalizeText(ByVal text As String) As String
            ' Returns the text unchanged, so any caption routed through here appears exactly as
            ' written.
            Return text
        End Function
    End Class
    ''' <summary>The custom label table the screen's custom fields are read from.</summary>
    Private ReadOnly Property objLabel As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property
#End Region

#Region "The open picking list and its data"
    ''' <summary>The picking business object that confirms the open picking list.</summary>
    Private ReadOnly Property Picking As PickingDocument
        Get
            ' Creates a new PickingDocument on every access. The class keeps no state, so nothing
            ' carries over from one read to the next.
            Return New PickingDocument
        End Get
    End Property
    Private NotInheritable Class PickingDocument
        ''' <summary>The picking list's document type, as conversions record it.</summary>
        Public ReadOnly Property Name As String
            Get
                ' Same value as TransactionType.PL and UDT_PICK_TXN_TYPE: all three are
                ' DocType.Picking, so links, confirms and conversions record the same document
                ' type.
                Return Cn.STextPickingList
            End Get
        End Property
        Public Function ConfirmTxn(ByVal info As ConfirmInfo) As Boolean
            ' A new clsNewSalesPicking bound to the shared connection does the confirm, and its
            ' Boolean result is passed back unchanged.
            Return New clsNewSalesPicking(g_DbConnection).ConfirmTxn(info)
        End Function
    End Class
    Private Property AdvancedSearch As clsResultAdvancedSearchSales
        Get
            ' The result object is created on first read, so the getter never returns Nothing.
            ' Setting Nothing only makes the next read create a fresh, empty result.
            If objSearchResultAdvanced Is Nothing Then objSearchResultAdvanced = New clsResultAdvancedSearchSales
            Return objSearchResultAdvanced
        End Get
        Set(ByVal value As clsResultAdvancedSearchSales)
            objSearchResultAdvanced = value
        End Set
    End Property
    Private ReadOnly Property tmpDatasetOfNewAttachment As DataTable
        Get
            ' Returns the form's dtAttachment table itself, not a copy, so any change made through
            ' this name changes that table.
            Return dtAttachment
        End Get
    End Property
    ''' <summary>The customer's ship-to details of the open picking list.</summary>
    Private ReadOnly Property ShipToDataSet As DataSet
        Get
            ' Returns dsCust itself, the same data set that IsDeliveryAdressValid checks for a
            ' ship-to address.
            Return dsCust
        End Get
    End Property
    ''' <summary>The open revision the save fills (mlRevTxnNo) as void (llnPickNo), convert and reload (mintRevisionNo), confirm and attachment (m_intRevTxnNo) and print (m_lngIndex) read it.</summary>
    Private ReadOnly Property llnPickNo As Integer
        Get
            ' All four revision names read mlRevTxnNo, so they always agree. ConfirmTxn and the
            ' convert menu treat -1 in this value as "no revision loaded" and stop.
            Return mlRevTxnNo
        End Get
    End Property
    Private ReadOnly Property mintRevisionNo As Integer
        Get
            Return mlRevTxnNo
        End Get
    End Property
    Private ReadOnly Property m_intRevTxnNo As Integer
        Get
            Return mlRevTxnNo
        End Get
    End Property
    Private ReadOnly Property m_lngIndex As Integer
        Get
            Return mlRevTxnNo
        End Get
    End Property
    ''' <summary>The open picking list number and revision text the save fills, under the names the other pieces read.</summary>
    Private ReadOnly Property lstrTxnNo As String
        Get
            ' lstrTxnNo, mstrTxnNo and m_strTxnNo all read msTxnNo. ReloadTxn matches list rows
            ' against this value, and the confirm, revision and attachment requests send it as
            ' strTxnNo.
            Return msTxnNo
        End Get
    End Property
    Private ReadOnly Property mstrTxnNo As String
        Get
            Return msTxnNo
        End Get
    End Property
    Private ReadOnly Property m_strTxnNo As String
        Get
            Return msTxnNo
        End Get
    End Property
    Private ReadOnly Property mstrRevisionNo As String
        Get
            Return msRevisionNo
        End Get
    End Property
    ''' <summary>
    ''' Same text as CONST_NEW and gcstrNew, so comparing a status against any of the three gives
    ''' the same result.
    ''' </summary>
    Private Const strNewStatus As String = "New"
#End Region

#Region "Codes, statuses and messages"
    Private Const SEARCH_BY_PICKING As String = "By Sales Pickings"
    Private Const SEARCH_BY_SO As String = "By Sales Orders"
    Private Const CONST_DRAFT As String = ""
    Private Const CONST_NEW As String = "New"
    Private Const gcstrNew As String = "New"
    Private Const gcstrConfirmed As String = "Confirmed"
    ''' <summary>
    ''' gcstrVoided and TXN_STATUS_VOID hold the same upper-case text. ConfirmTxn passes
    ''' TXN_STATUS_VOID to EnableControl when the picking list turns out to be no longer open.
    ''' </summary>
    Private Const gcstrVoided As String = "VOID"
    Private Const gcstrConverted As String = "Converted"
    Private Const gcstrRevised As String = "Revised"
    ''' <summary>
    ''' The attachment link shows this text when PopulateAttachment counts no live attachment rows.
    ''' </summary>
    Private Const gcstrMoreInfoNULL As String = "Click here"
    Private Const Passing As String = "Locked"
    ''' <summary>
    ''' Some statuses exist under two names with the same text: TXN_STATUS_COMPLETED and
    ''' TXN_ST_COMPLETED, and TXN_STATUS_CONFIRM and gcstrConfirmed. Changing one text without its
    ''' twin makes status comparisons disagree.
    ''' </summary>
    Private Const TXN_STATUS_COMPLETED As String = "Completed"
    Private Const TXN_STATUS_OLD_REVISION As String = "Old Revision"
    Private Const TXN_STATUS_VOID As String = "VOID"
    Private Const TXN_STATUS_CONFIRM As String = "Confirmed"
    ''' <summary>
    ''' The convert menu passes TXN_STATUS_OPEN to IsSalesOrderBeenConvertToBefore before a delivery
    ''' conversion, and TXN_STATUS_INVOICE before an invoice conversion.
    ''' </summary>
    Private Const TXN_STATUS_OPEN As String = "Open"
    Private Const TXN_STATUS_INVOICE As String = "Invoice"
    Private Const TXN_ST_COMPLETED As String = "Completed"
    Private Const TXN_ST_PARTIAL_COMPLETED As String = "Partially Completed"
    Private Const TXN_ST_PENDING As String = "Pending"
    ''' <summary>strType of the picking's confirm and revision reads.</summary>
    Private Const UDT_PICK_TXN_TYPE As String = DocType.Picking
    ''' <summary>
    ''' These are the Tags of the Convert To menu items. mnuPickingConvertTo_Click compares the
    ''' clicked item's Tag against them, so a menu item and its branch must use the same constant.
    ''' </summary>
    Private Const UDT_SALES_TXN_TYPE_NEW_PACKING As String = "NEW_PACKING"
    Private Const UDT_SALES_TXN_TYPE_SHIPPING As String = "SHIPPING"
    Private Const UDT_SALES_TXN_TYPE_NEW_DELIVERY As String = "NEW_DELIVERY"
    Private Const UDT_SALES_TXN_TYPE_NEW_INVOICE As String = "NEW_INVOICE"
    ''' <summary>
    ''' Menu item captions; the convert menu shows them in upper case, so "Packing List" appears as
    ''' PACKING LIST.
    ''' </summary>
    Private Const TXN_NewPacking As String = "Packing List"
    Private Const TXN_NewDelivery As String = "Delivery Order"
    Private Const TXN_NewInvoice As String = "Invoice"
    ''' <summary>Privileges needed to convert a picking list.</summary>
    Private Const CODE_FOR_NEW_PACKING_ADD As String = "Sales_PackList_ADD"
    Private Const CODE_FOR_NEW_DELIVERY_ADD As String = "Sales_DeliveryOrder_ADD"
    Private Const CODE_FOR_NEW_INVOICE_ADD As String = "Sales_Invoice_ADD"
    ''' <summary>False: a picked quantity may not exceed the order's quantity.</summary>
    Private Const CONS_RETRIEVE_QTY_CAN_OVER_SO_QTY As Boolean = False
    Private Const PickingListDetailRecordNormalItem As String = "N"
    ''' <summary>
    ''' RetrievedQtyMatch does not flag a blank-serial row whose ItemCode, after trimming, equals
    ''' this text exactly.
    ''' </summary>
    Private Const ITEM_NOT_FOUND As String = "ITEM NOT FOUND"
    Private Const CreateNewCustomer As String = Common.gEntity
    Private Const UDT_RECORD_NOT_FOUND_IN_DB_CHK_INTERNET_CONNECTION_OR_SERVER_STATUS As String = "The record was not found. Check the connection to the server."
    Private Const UDT_CONFIRM_QTY_OVER_RETRIEVE_WITH_SO As String = "Some picked quantities are more than the order's. Confirm anyway?"
    Private Const Msg_INVALID_RECORD As String = "The record is not valid."
    Private Const UDT_RETRIEVEQTY_MUST_EQUAL_TO_OPERATION_TASK_TOTAL_PICKED_QTY As String = "The picked quantity must equal the task's total picked quantity."
    Private Const UDT_PICK_TXN_IS_DELETED_BY_OTHER_USER As String = "This picking list was deleted by another user."
    Private Const UDT_PICK_IS_FULLY_PACK_CANT_CONVERT_TO_PACKING As String = "This picking list is fully packed."
    Private Const UDT_NO_REFERENCE_SALES_ORDER As String = "This picking list has no sales order."
    Private Const UDT_PICK_HAS_FULLY_DELIVERED_CANT_CONVERT_TO_DO As String = "This picking list is fully delivered."
    Private Const UDT_SO_IS_FULLY_DELIVER_CANT_CONVERT_TO_DO As String = "The sales order is fully delivered."
    Private Const UDT_PICK_HAS_FULLY_INVOICED_CANT_CONVERT_TO_DO As String = "This picking list is fully invoiced."
    ''' <summary>
    ''' The three parts surround a sales order number and a document number. For example, SO1 and
    ''' DO5 produce "Sales order SO1 was already converted to DO5. Continue?".
    ''' </summary>
    Private Const Msg_SO_BEEN_CONVERT_TO_BEFORE_P1 As String = "Sales order "
    Private Const Msg_SO_BEEN_CONVERT_TO_BEFORE_P2 As String = " was already converted to "
    Private Const Msg_SO_BEEN_CONVERT_TO_BEFORE_P3 As String = ". Continue?"
    Private Const ItemWarnOverwriteExistingRow As String = "This item is already in the list. Replace the existing line?"
    Private Const Example_S8020_NewPickingList As String = "SL_Picking_Header"
    Private Const gvName_DEFAULT As String = "XtraFrmNewPickingList_gv"

    ''' <summary>Messages of the screen by id.</summary>
    Private ReadOnly Property GetStringResource As MessageTexts
        Get
            ' Creates a new MessageTexts on every access. The texts are fixed, so nothing is lost
            ' between reads.
            Return New MessageTexts
        End Get
    End Property
    Private NotInheritable Class MessageTexts
        Default Public ReadOnly Property Item(ByVal id As Integer) As String
            Get
                ' Only 252, 329 and 331 have texts. Any other id returns its own number as text;
                ' for example, 400 gives "400".
                Select Case id
                    Case 252 : Return "This picking list is no longer open."
                    Case 329 : Return "The picking list could not be saved."
                    Case 331 : Return "The picking list could not be confirmed."
                    Case Else : Return id.ToString
                End Select
            End Get
        End Property
        Public ReadOnly Property MessageID As MessageIDs
            Get
                Return New MessageIDs
            End Get
        End Property
    End Class
    Private NotInheritable Class MessageIDs
        ''' <summary>
        ''' These field values equal the ids that Item has texts for. For example,
        ''' GetStringResource(GetStringResource.MessageID.MSG0329) gives the save failure text.
        ''' </summary>
        Public ReadOnly MSG0252 As Integer = 252
        Public ReadOnly MSG0329 As Integer = 329
        Public ReadOnly MSG0331 As Integer = 331
    End Class
    Private NotInheritable Class FormDisplayID
        Public Const NEW_PICKING_MODULE As String = "XtraFrmNewPickingList_lycMain"
    End Class
    ''' <summary>The picking list's document type in links to the sales order.</summary>
    Private NotInheritable Class TransactionType
        Public Const PL As String = DocType.Picking
    End Class
#End Region

#Region "Column and table names"
    Private NotInheritable Class Cn
        ''' <summary>
        ''' Several of these column texts, such as TxnNo, Status and SONO, also appear as separate
        ''' constants further down with the same values.
        ''' </summary>
        Public Const STextSalesOrder As String = DocType.SalesOrder
        Public Const STextPickingList As String = DocType.Picking
        Public Const SalesOrderMaster_SONO As String = "SONO"
        Public Const SalesOrderMaster_TxnNo As String = "TxnNo"
        Public Const SalesOrderMaster_RevNo As String = "RevNo"
        Public Const SalesOrderMaster_Status As String = "Status"
        Public Const SalesOrderMaster_ReleaseDate As String = "ReleaseDate"
        ''' <summary>
        ''' TxnMaster_RevNo names RevTxnNo, the integer revision kept in mlRevTxnNo.
        ''' TxnMaster_RevisionText names RevisionNo, the revision text the user types into
        ''' txtRevision.
        ''' </summary>
        Public Const TxnMaster_RevNo As String = "RevTxnNo"
        Public Const TxnMaster_RevisionText As String = "RevisionNo"
        Public Const TxnMaster_TxnDate As String = "TxnDate"
        Public Const TxnDetail_ID As String = "DetailID"
        Public Const TxnDetail_MasterDtlID As String = "MasterDtlID"
        Public Const TxnDetail_ParentDtlID As String = "ParentDtlID"
        Public Const CustomerSupplier_CusT As String = "Name"
        Public Const CustomerSupplier_AttnTo As String = "contact_person"
        Public Const CustomerSupplier_Phone As String = "phone_no_1_contact"
        Public Const CustomerSupplier_Fax As String = "fax_no_1_contact"
        Public Const CustomerSupplier_Currency As String = "Currency"
        Public Const CustomerSupplier_PaymentTerm As String = "Term"
        Public Const CustomerSupplier_SalesInCharge As String = "SalesAgent"
        Public Const CustomerSupplier_Address1 As String = "Address1"
        Public Const CustomerSupplier_Address2 As String = "Address2"
        Public Const CustomerSupplier_Address3 As String = "Address3"
        Public Const CustomerSupplier_Address4 As String = "Address4"
        Public Const CustomerSupplier_City As String = "City"
        Public Const CustomerSupplier_State As String = "State"
        Public Const CustomerSupplier_PostalCode As String = "PostalCode"
        Public Const CustomerSupplier_Country As String = "Country"
        ''' <summary>
        ''' Delivery columns add an S prefix to the bill-to names, for example Address1 and
        ''' SAddress1. The delivery side has five address lines and a region, while the bill-to side
        ''' has four address lines.
        ''' </summary>
        Public Const CustomerSupplier_DeliveryAddress1 As String = "SAddress1"
        Public Const CustomerSupplier_DeliveryAddress2 As String = "SAddress2"
        Public Const CustomerSupplier_DeliveryAddress3 As String = "SAddress3"
        Public Const CustomerSupplier_DeliveryAddress4 As String = "SAddress4"
        Public Const CustomerSupplier_DeliveryAddress5 As String = "SAddress5"
        Public Const CustomerSupplier_DeliveryCity As String = "SCity"
        Public Const CustomerSupplier_DeliveryState As String = "SState"
        Public Const CustomerSupplier_DeliveryPostalCode As String = "SPostalCode"
        Public Const CustomerSupplier_DeliveryCountry As String = "SCountry"
        Public Const CustomerSupplier_DeliveryRegion As String = "SRegion"
    End Class
    Private NotInheritable Class Column
        Public Const DocNo As String = "DocNo"
        Public Const TxnNo As String = "TxnNo"
        Public Const SONO As String = "SONO"
        Public Const TxnDate As String = "TxnDate"
        Public Const Void As String = "Void"
        Public Const AutoID As String = "AutoID"
        Public Const AttachmentName As String = "AttachedFileName"
        Public Const FieldName As String = "FieldName"
        Public Const UOM As String = "UOM"
        Public Const ItemUOM As String = "ItemUOM"
    End Class
    Private NotInheritable Class Reserve
        Public Const ItemUOMLookup As String = "ItemUOMLookup"
        Public Const SalesPickingListHistory As String = "SalesPickingListHistory"
    End Class
    Private NotInheritable Class CustomizeColumn
        Public Const DOCTYPE As String = "DocType"
        Public Const FIELDNAME As String = "FieldName"
    End Class
    Private NotInheritable Class CustomizeRowID
        Public Const COM_DefaultGridView As String = "DefaultGridView"
    End Class
    Private NotInheritable Class TxnDetailInfo
        Public NotInheritable Class DBColumnName
            Public Const SOUnitFactor As String = "SOUnitFactor"
        End Class
    End Class
    Private Enum enuTABLE
        VIEW_SO_HEADER
    End Enum
    Private NotInheritable Class SalesPickingHeaderData
        ''' <summary>
        ''' Each member's numeric value follows its position, starting at 0 (SI is 0, ShipFaxNo is
        ''' 11). Inserting a member shifts the value of every member after it.
        ''' </summary>
        Public Enum field
            SI
            CustomerPO
            CUSTORMERCODE
            Address
            CustomerTelNo
            CustomerFaxNo
            Pic
            Note
            Picofship
            ShipSAddress
            ShipTelNo
            ShipFaxNo
        End Enum
    End Class
    ''' <summary>Columns of the picking lines (the line grid's field names).</summary>
    Private Enum salesPickDetailColumn
        ''' <summary>
        ''' ToString on a member gives its name, so salesPickDetailColumn.pickQty.ToString returns
        ''' "pickQty", the same text as ColumnPostQty.
        ''' </summary>
        fullname
        reqQty
        pickQty
    End Enum
    Private Enum HeaderColumn
        Desc
    End Enum
    ''' <summary>
    ''' Many constants below repeat the same column text under different names; ItemCode, pickQty
    ''' and Ratio each appear several times. Renaming a grid or table column means changing every
    ''' constant that holds its name.
    ''' </summary>
    Private Const ColumnItem As String = "ItemType"
    Private Const ColumnItemCode As String = "ItemCode"
    Private Const ColumnReqQty As String = "reqQty"
    Private Const ColumnSONo As String = "SONo"
    Private Const ColumnSOQty As String = "SOQty"
    Private Const ColumnSOUnit As String = "SOUnit"
    Private Const ColumnPostQty As String = "pickQty"
    Private Const ColumnSOStatus As String = "SOStatus"
    Private Const UnitFactor As String = "Ratio"
    Private Const ItemCode As String = "ItemCode"
    Private Const Pick_Column_TxnNo As String = "TxnNo"
    Private Const Pick_Column_RevisionNo As String = "RevTxnNo"
    ''' <summary>
    ''' RetrievedQtyMatch reads the SerialNo cell through this name and treats a blank value as not
    ''' yet picked.
    ''' </summary>
    Private Const COL_PICK_GDS_NO As String = "SerialNo"
    Private Const COL_PICM_ADHOC_ITEM As String = "ItemCode"
    Private Const strTxnNo As String = "TxnNo"
    Private Const strRevTxnNo As String = "RevTxnNo"
    Private Const strStatus As String = "Status"
    Private Const strSONo As String = "SONo"
    Private Const strTxnDate As String = "TxnDate"
    Private Const colSerialNo As String = "SerialNo"
    Private Const docItemID As String = "DetailID"
    Private Const strProductID As String = "ItemCode"
    Private Const colProductID As String = "ItemCode"
    ''' <summary>
    ''' A String holding the LctCode column name, not a numeric id.
    ''' </summary>
    Private Const intWarehouseID As String = "LctCode"
    Private Const colWarehouse As String = "LctCode"
    Private Const strSerialNo As String = "SerialNo"
    Private Const strPickingForCBUOM As String = "Ratio"
    Private Const strPickingOrderQty As String = "pickQty"
    Private Const colPickingQty As String = "pickQty"
    Private Const colLineType As String = "ItemType"
    Private Const colSeq As String = "IDX"
    Private Const colSoNo As String = "SONo"
    Private Const colItemCode As String = "ItemCode"
    Private Const colItemDescription As String = "fullname"
    Private Const colPickedQty As String = "pickQty"
    Private Const colUom As String = "UOMCode"
    Private Const colLctCode As String = "LctCode"
    Private Const colBatchNo As String = "BatchNo"
    Private Const colLotNo As String = "LotNo"
    Private Const colWoNo As String = "WoNo"
    Private Const colStockCode As String = "StockItemCode"
    Private Const colExpiryDate As String = "ExpiryDate"
    Private Const colStockUOM As String = "StockUOM"
    Private Const colStockPackUnit As String = "StockPack"
    Private Const clmRevRatio As String = "Ratio"
    Private Const clmRevReserveCol1 As String = "ReservedCol1"
    Private Const clmRevReserveCol2 As String = "ReservedCol2"
    Private Const clmRevReserveCol3 As String = "ReservedCol3"
    Private Const clmRevReserveCol4 As String = "ReservedCol4"
    Private Const clmRevReserveCol5 As String = "ReservedCol5"
    Private Const clmRevReserveCol6 As String = "ReservedCol6"
    Private Const clmRevReserveCol7 As String = "ReservedCol7"
    Private Const clmRevReserveCol8 As String = "ReservedCol8"
    Private Const clmRevReserveCol9 As String = "ReservedCol9"
    Private Const clmRevReserveCol10 As String = "ReservedCol10"
    Private Const clmRevMoreDesc As String = "MoreDesc"
    Private Const clmActualQty As String = "ActualQty"
    Private Const clmBalanceToInvoice As String = "BalanceToInvoice"
    Private Const clmBalanceToDelivery As String = "BalanceToDelivery"
    Private Const clmProduceDate As String = "ProduceDate"
    Private Const clmShipAddress As String = "ShipSAddress"
    ''' <summary>
    ''' The column name comes from SalesTxnType, so it changes whenever that class's value changes.
    ''' </summary>
    Private Const colShipToBillToSame As String = SalesTxnType.Column_IsShipToSameAsBillTo
    Private Const clmSalesPerson As String = "Description"
    Private Const clmPickBy As String = "Description"
    Private Const clmPriority As String = "Priority"
    Private Const ReservedCol1 As String = "ReservedCol1"
    Private Const UOMCode As String = "UOMCode"
    Private Const ItemDesc As String = "ItemDesc"
    Private Const UOMQty As String = "UOMQty"
    Private Const CounterCol As String = "IDX"
    Private Const SOTxnNo As String = "SOTxnNo"
    ''' <summary>Filters and expressions over the picking lines.</summary>
    Private Const UDT_PICK_HAS_TXN_COMPLETE_RETRIEVE_DATA As String = "pickQty IS NOT NULL"
    ''' <summary>
    ''' Both names are columns of the same row, so Select returns rows that pick more than was
    ''' requested, for example pickQty 6 against reqQty 5.
    ''' </summary>
    Private Const UDT_QTY_OVER_SO_ORDER_QTY As String = "pickQty > reqQty"
    ''' <summary>
    ''' Ends with "= " so the caller can append a row's GroupCode. A group code of 7 gives the
    ''' filter "GroupCodeRef = 7", with no quotes added around the value.
    ''' </summary>
    Private Const UDT_JOIN_GROUPCODE_GROUPCODEREF As String = "GroupCodeRef = "
    Private Const UDT_GROUP_CODE As String = "GroupCode"
    Private Const UDT_PKD_ID As String = "PKD_ID"
    Private Const UDT_PICK_TOTAL_PICKED_QTY As String = "TotalPickedQty"
    Private Const UDT_TOTAL_PICKING_QTY As String = "TotalPickingQty"
    ''' <summary>
    ''' RetrievedQtyMatch branches on whether any row passes this filter. If none does, it checks
    ''' serial numbers in the grid instead of sales-order totals.
    ''' </summary>
    Private Const UDT_PICK_RETRIEVE_QTY_IS_ENTER As String = "pickQty > 0"
    ''' <summary>
    ''' The aggregate passed to DataTable.Compute; the caller supplies the row filter that goes with
    ''' it.
    ''' </summary>
    Private Const UDT_COMPUTE_SUM_TOTAL_PICKING_QTY As String = "SUM(pickQty)"
#End Region

#Region "Helpers the handlers call"
    Private Sub ApplyGridSetting(ByVal view As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        ' Grid layouts and dock layouts are restored through the same UserLayoutFile.Restore call,
        ' keyed by the given name, user and company.
        UserLayoutFile.Restore(view, key, userID, company)
    End Sub
    ''' <summary>Restores the list panel's dock layout saved for this user.</summary>
    Private Sub GetDockName(ByVal panel As Object, ByVal formName As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(panel, formName, userID, company)
    End Sub
    ''' <summary>A caption as the user's language shows it.</summary>
    Private Function GetTranslation(ByVal key As String) As String
        Return key
    End Function
    Private Function GetCaptionFromDataTable(ByVal caption As String) As String
        Return caption
    End Function
    ''' <summary>The text with each quote doubled, for a filter string.</summary>
    Private Shared Function AddSQuote(ByVal value As Object) As String
        Return FixQuote(value)
    End Function
    ''' <summary>Sizes the line grid's columns to fit the grid.</summary>
    Private Sub SetupColWidthFitToView(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        ' With ColumnAutoWidth on, the columns together keep to the grid's width. BestFitColumns
        ' then sizes each column from its content within that width.
        view.OptionsView.ColumnAutoWidth = True
        view.BestFitColumns()
    End Sub
    ''' <summary>Shows the picking list's attachments in its hyperlink box.</summary>
    Private Sub PopulateAttachment(ByVal edit As HyperLinkEdit, ByVal dt As DataTable)
        ' Only rows not marked Deleted are counted, because a deleted row stays in Rows until
        ' AcceptChanges. A table of three rows with one deleted shows "2 Attachment(s)"; Nothing
        ' or no live rows shows the Click here text.
        Dim n As Integer = 0
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                If dr.RowState <> DataRowState.Deleted Then n += 1
            Next
        End If
        edit.EditValue = If(n = 0, gcstrMoreInfoNULL, n & " Attachment(s)")
    End Sub
    ''' <summary>Runs the list search again (after the advanced search).</summary>
    Private Sub glSearchBySO_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' PerformClick raises cmdSearch's Click as if the user had pressed it, so the search runs
        ' with whatever criteria are currently set.
        cmdSearch.PerformClick()
    End Sub
    ''' <summary>Loads the open picking list again from its row in the list.</summary>
    Private Sub ReloadTxn(ByVal sender As Object, ByVal e As EventArgs)
        ' Works only when the list grid is bound to a DataView that has a TxnNo column. Any other
        ' data source, or a list with no matching row, leaves the screen unchanged.
        Dim view As DataView = TryCast(gcTxnList.DataSource, DataView)
        If view Is Nothing OrElse Not view.Table.Columns.Contains(Pick_Column_TxnNo) Then Exit Sub
        ' Walks the view in its current sort and filter, so a row hidden by the filter is never
        ' found. The first row whose TxnNo text equals the open number is loaded.
        For Each rowView As DataRowView In view
            If Common.GetString(rowView(Pick_Column_TxnNo)) = m_strTxnNo Then
                GetTxnMasterRow(rowView.Row)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>Every live line names an item and picks no negative quantity.</summary>
    Private Function IsPickingDetailValid() As Boolean
        ' A missing data set or one with no tables counts as invalid, which makes ConfirmTxn
        ' reload the picking list instead of confirming it.
        If m_dsSalesPickingDetail Is Nothing OrElse m_dsSalesPickingDetail.Tables.Count = 0 Then Return False
        Dim table As DataTable = m_dsSalesPickingDetail.Tables(0)
        For Each dr As DataRow In table.Rows
            ' Deleted rows are skipped, because reading their fields would throw
            ' DeletedRowInaccessibleException.
            If dr.RowState = DataRowState.Deleted Then Continue For
            ' Each check runs only when its column exists, so a table without ItemCode or pickQty
            ' passes that check. A pickQty of 0 is accepted; -1 is rejected.
            If table.Columns.Contains(ColumnItemCode) AndAlso Common.GetString(dr(ColumnItemCode)).Trim = String.Empty Then Return False
            If table.Columns.Contains(ColumnPostQty) AndAlso Common.GetDouble(dr(ColumnPostQty)) < 0 Then Return False
        Next
        Return True
    End Function
    ''' <summary>A picking not shipped to the bill-to address needs a delivery address.</summary>
    Private Function IsDeliveryAdressValid() As Boolean
        ' A ticked ship-same-as-bill box passes without checking any address.
        If ChkShipSameBill.Checked Then Return True
        ' With no customer row, the bill-to memo alone decides: blank text fails, but no message
        ' is shown.
        If dsCust Is Nothing OrElse dsCust.Tables.Count = 0 OrElse dsCust.Tables(0).Rows.Count = 0 Then Return MemoBillto.Text.Trim <> String.Empty
        ' A customer table that has no ship-to column passes.
        If Not dsCust.Tables(0).Columns.Contains(SalesTxnType.Column_ShipTo) Then Return True
        ' Only the first customer row is checked. A blank or whitespace-only ship-to shows the
        ' error and fails.
        If Common.GetString(dsCust.Tables(0).Rows(0)(SalesTxnType.Column_ShipTo)).Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, "Enter the delivery address.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function
#End Region

End Class
