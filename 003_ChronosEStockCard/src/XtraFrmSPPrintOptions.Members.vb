''' <summary>
''' The print options dialog's names: the document types its callers pass (goods receiving screen,
''' picking list), the label operations each prints its labels under (PDA_OPERATION), its company
''' and date formats.
''' </summary>
Partial Public Class XtraFrmSPPrintOptions

    ''' <summary>ClsPrintingOptionsInfo.Type of a goods receiving (reportType.GOODS_RECEIVING_NOTE).</summary>
    Private Const STR_PREVIEW_TXN_STOCK_RECEIVING As String = "GOODS_RECEIVING_NOTE"
    ''' <summary>ClsPrintingOptionsInfo.Type of a picking list.</summary>
    Private Const STR_PREVIEW_TXN_STOCK_DELIVERY As String = "PL"

    ''' <summary>Label operations: goods received print Stock IN labels, picked goods Stock OUT labels.</summary>
    Private Const CORE_BARCODE_PRINT_GD_RECV_MASTER As String = "STORAGEIN"
    Private Const CORE_BARCODE_PRINT_STK_DLVR As String = "OUT"

    Private ReadOnly Property m_CompanyID As Integer
        Get
            Return m_PrintingOptionsInfo.CompanyID
        End Get
    End Property

    Private ReadOnly Property CONST_SETTING_DATEFORMAT As String
        Get
            Return g_DateFormat
        End Get
    End Property

    Private ReadOnly Property CONST_SETTING_LONGDATETIMEFORMAT As String
        Get
            Return g_DateFormat & " HH:mm:ss"
        End Get
    End Property

End Class
