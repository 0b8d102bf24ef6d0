' The session the operation start page opens screens and checks edition limits through.
Partial Public Class XtraUserCtrlOperationMenu
    Private ReadOnly Property _MainFrmHandler As MainFormSession
        Get
            Return MainFormSession.Instance
        End Get
    End Property

    ''' <summary>The group company's database, the page's starting context (the program's own database).</summary>
    Private Const CDBNameGroupCompany As String = "eStock"

    ' Operation groups CallOperationForm opens by name: stock in, stock out, stock transfer (the
    ' transfer group is the tree node's name).
    Private Const cGrp_Storage As String = "STORAGE"
    Private Const cGrp_Retrieve As String = "RETRIEVE"
    Private ReadOnly Property cGrp_StockTransfer As String
        Get
            Return Constants.Resources.String_FrmMain_tvOperation_ndStockTransfer_Text
        End Get
    End Property

    ''' <summary>The stock transfer node and screen name of the main window's operation tree.</summary>
    Private ReadOnly Property Stock_Transfer As String
        Get
            Return Constants.Resources.String_FrmMain_tvOperation_ndStockTransfer_Text
        End Get
    End Property

    ' The lists the count tiles open their screens on (each screen runs its filter as the query of
    ' its document list): the company's active reservations (1 + company + 2 for the stock count,
    ' 1 + company + 4 for the unlock screen, which lists the reservations still open), and the
    ' newest open stock transfer (3).
    Private Const XtraFrmMain_cQuery1 As String = "SELECT DISTINCT eSC_MS00_Reserve.Reserve_no, eSC_MS00_Reserve.Reserve_Date FROM eSC_MS00_Reserve WHERE eSC_MS00_Reserve.Company_id = "
    Private Const XtraFrmMain_cQuery2 As String = " AND eSC_MS00_Reserve.Reserve_Active = 1 ORDER BY eSC_MS00_Reserve.Reserve_no"
    Private Const XtraFrmMain_cQuery3 As String = "SELECT TOP 1 m.TxnNo FROM S_StockTransferMaster m INNER JOIN EnumDetail e ON e.EnumName = 'PickingStatus' AND e.Idx = m.StatusCode WHERE e.Type = 'OPEN' ORDER BY m.TxnDate DESC, m.TxnNo DESC"
    Private Const XtraFrmMain_cQuery4 As String = " AND eSC_MS00_Reserve.Reserve_Active = 1 AND eSC_MS00_Reserve.Reserve_Closed = 0 ORDER BY eSC_MS00_Reserve.Reserve_no"
End Class
