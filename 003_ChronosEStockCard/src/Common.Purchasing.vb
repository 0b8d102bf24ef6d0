''' <summary>
''' Members of Common that only the purchasing screens and classes (purchase order, goods receiving,
''' goods return, supplier bill and payment) use: the column names of the transaction header,
''' detail and attachment tables, the document types, the grid column names of a receiving line and
''' the small helpers they reach through Common.
''' </summary>
Partial Public Class Common

    ''' <summary>Date text of a search criterion sent to SQL Server.</summary>
    Public Const ModuleDateFormat As String = "yyyy-MM-dd"

    ''' <summary>Kinds of transaction query (GetTxnCriteria.strType): by document, or the custom fields.</summary>
    Public Const ConWhere_Type As String = "Type"
    Public Const ConWhere_Customer As String = "Customer"

    ''' <summary>Item type of a purchased (inventory) line.</summary>
    Public Const PO_UD_ITEM_TYPE As String = "I"

    ''' <summary>Columns of a goods receiving line in the screen's grid.</summary>
    Public Const csNo As String = "No"
    Public Const csStockCode As String = "StockCode"
    Public Const csLocation As String = "Location"
    Public Const csTxnNo As String = "TxnNo"
    Public Const csTxnLineCode As String = "TxnLineCode"
    Public Const csStatus As String = "Status"
    Public Const csBudgetGuid As String = "BudgetGuid"
    Public Const csTransactionBudgetStatus As String = "TransactionBudgetStatus"
    ''' <summary>Sum of the received quantity (an expression for DataTable.Compute).</summary>
    Public Const csPOReceivedQty As String = "SUM(ReceivedQty)"
    Public Const csAnd As String = " AND "

    ''' <summary>Caption of the goods receiving warnings.</summary>
    Public Const ctMsgBxTitle_GWM As String = "Goods Receiving"

    ''' <summary>How much of a line's budget a receipt uses.</summary>
    Public NotInheritable Class ctTransactionBudgetStatus
        Public Const completed As String = "Completed"
        Public Const partial_completed As String = "Partial Completed"
        Public Const over_completed As String = "Over Completed"
    End Class

    ''' <summary>Purchase document types (revision, attachment, confirm and convert checks).</summary>
    Public NotInheritable Class DocType
        ' the type the receiving's confirm (clsNewGoodsReceiving.ConfirmTxn, the stock IN) handles
        Public Const GoodsReceiving As String = "STK_UPDATE"
        Public Const GoodsReturn As String = "GRT"
    End Class

    ''' <summary>Screen types of a transaction query: a supplier bill is loaded by its document type.</summary>
    Public NotInheritable Class TXN_SCREEN_TYPE
        Public Const BILL As String = "PurchaseBillMaster"
    End Class

    ''' <summary>Master tables the common search opens.</summary>
    Public NotInheritable Class TABLE
        Public Const msSupplier As String = XtraFrmCommonSearch.strSupplierSearchType
    End Class

    ''' <summary>Privilege codes of the purchasing screens (Privileges.Code).</summary>
    Public NotInheritable Class PrivilegesCode
        Public Const GoodsReceivingConvertToGoodsReturn As String = "GoodsReceivingConvertToGoodsReturn"
    End Class

    ''' <summary>Prefix of the supplier columns in a supplier lookup's result.</summary>
    Public NotInheritable Class SysConst
        Public Const prefixFieldName As String = ""
    End Class

    ''' <summary>Supplier columns the purchasing screens copy into their header.</summary>
    Public NotInheritable Class DataSupplier
        Public Const SuppAttentionTo As String = "AttentionTo"
        Public Const SuppTelephone_1 As String = "TelNo"
        Public Const SuppFaxNo As String = "FaxNo"
    End Class

    ''' <summary>The session the purchase screens stamp their documents with.</summary>
    Public NotInheritable Class clsExpCommFunc
        Public Shared ReadOnly Property gUser As ClsUserManager
            Get
                Return g_CurrentUser
            End Get
        End Property
    End Class

    ''' <summary>Columns of the transaction header table (cp_trnhead).</summary>
    Public NotInheritable Class TransactionHeaderProperty
        Public Const intRecId As String = "intRecId"
        Public Const intRevTxnNo As String = "intRevTxnNo"
        Public Const strTxnNo As String = "strTxnNo"
        Public Const strTxnNo2 As String = "strTxnNo2"
        Public Const strDesp As String = "strDesp"
        Public Const strType As String = "strType"
        Public Const dteTxnDate As String = "dteTxnDate"
        Public Const strAccSetCode As String = "strAccSetCode"
        Public Const strCurrencyCode As String = "strCurrencyCode"
        Public Const strStatus As String = "strStatus"
        Public Const strAddr1 As String = "strAddr1"
        Public Const strAddr2 As String = "strAddr2"
        Public Const strAddr3 As String = "strAddr3"
        Public Const strAddr4 As String = "strAddr4"
        Public Const strDelAddr1 As String = "strDelAddr1"
        Public Const strDelAddr2 As String = "strDelAddr2"
        Public Const strDelAddr3 As String = "strDelAddr3"
        Public Const strDelAddr4 As String = "strDelAddr4"
        Public Const strTel As String = "strTel"
        Public Const strFax As String = "strFax"
        Public Const strContractPerson As String = "strContractPerson"
        Public Const strTermCode As String = "strTermCode"
        Public Const strAgentCode As String = "strAgentCode"
        Public Const dblTxnDisc As String = "dblTxnDisc"
        Public Const dblTxnCharge As String = "dblTxnCharge"
        Public Const dblNetAmt As String = "dblNetAmt"
        Public Const strRefNo1 As String = "strRefNo1"
        Public Const strRefNo2 As String = "strRefNo2"
        Public Const strRefType As String = "strRefType"
        Public Const strDiscPercent As String = "strDiscPercent"
        Public Const dblTaxableAmt As String = "dblTaxableAmt"
        Public Const dblTaxAmt As String = "dblTaxAmt"
        Public Const dblNetAmtB4Rounding As String = "dblNetAmtB4Rounding"
        Public Const strDepartmentCode As String = "strDepartmentCode"
        Public Const strProjNo As String = "strProjNo"
        Public Const strTerritoryCode As String = "strTerritoryCode"
        Public Const intNoPaxUse As String = "intNoPaxUse"
        Public Const blnUseSetDisc As String = "blnUseSetDisc"
        Public Const blnUseSerialNo As String = "blnUseSerialNo"
        Public Const blnIsOrderBase As String = "blnIsOrderBase"
        Public Const strAgreementCode As String = "strAgreementCode"
        Public Const strModuleType As String = "strModuleType"
        Public Const dteCreatedDate As String = "dteCreatedDate"
        Public Const dteModifiedDate As String = "dteModifiedDate"
        Public Const strCreatedUser As String = "strCreatedUser"
        Public Const strModifiedUser As String = "strModifiedUser"
        Public Const strGRNCode As String = "strGRNCode"
    End Class

    ''' <summary>Columns of a transaction line (receiving lines and the header filters on them).</summary>
    Public NotInheritable Class TransactionDetailProperty
        Public Const strGRNNo As String = "strGRNNo"
        Public Const strGRNCode As String = "strGRNCode"
        Public Const strRefType As String = "strRefType"
        Public Const strRefNo1 As String = "strRefNo1"
        Public Const strDesp As String = "strDesp"
        Public Const strBaseUnitCode As String = "strBaseUnitCode"
        Public Const strTxnItemCode As String = "strTxnItemCode"
        Public Const strPOBaseUnitCode As String = "strPOBaseUnitCode"
        Public Const strPOTxnUnitCode As String = "strPOTxnUnitCode"
        Public Const strPOItemCode As String = "strPOItemCode"
        Public Const strPORefNo1 As String = "strPORefNo1"
        Public Const strPORefNo2 As String = "strPORefNo2"
        Public Const dblVATTaxRate As String = "dblVATTaxRate"
    End Class

    ''' <summary>Columns of the transaction attachment table (cr_trnattach).</summary>
    Public NotInheritable Class TransactionAttachmentProperty
        Public Const intRecId As String = "intRecId"
        Public Const intRevTxnNo As String = "intRevTxnNo"
        Public Const strAttachFullDocumentName As String = "strAttachFullDocumentName"
        Public Const strPath As String = "strPath"
        Public Const strFileName As String = "strFileName"
        Public Const strType As String = "strType"
        Public Const strForeignRecId As String = "strForeignRecId"
        Public Const strRemark As String = "strRemark"
    End Class

End Class
