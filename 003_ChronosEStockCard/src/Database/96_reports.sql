-- Reports part 1: the document tables the report queries of clsReports.TransferPurchaseOrderAndMovingAverage read (stock transfer
-- details, purchase order summary and details, goods receiving details, average moving sales).
-- A document (purchase order, delivery, goods receiving, transfer, sale ...) is a document_data row
-- with its lines in document_data_child; its kind is its document code, and application_settings
-- lists, per kind, the document code ids as comma-separated text (read with dbo.fCSVToTable).
-- Columns as the queries name and read them; one batch per table.

-- A document: a later one (delivery, goods receiving) names the one it follows in
-- template_document_data_id.
CREATE TABLE document_data (
    document_data_id int IDENTITY(1,1) PRIMARY KEY,
    document_codes_id int NULL,
    company_id int NULL,
    document_no nvarchar(50) NULL,
    document_date datetime NULL,
    due_date datetime NULL,
    document_ref_no nvarchar(50) NULL,
    supplier_name nvarchar(200) NULL,
    [description] nvarchar(500) NULL,
    [status] int NULL,
    template_document_data_id int NULL,
    cancelled bit NOT NULL DEFAULT 0
);
GO

-- A document's line; a line of a later document names the line it follows.
CREATE TABLE document_data_child (
    document_child_item_id int IDENTITY(1,1) PRIMARY KEY,
    document_data_id int NOT NULL,
    template_document_child_item_id int NULL,
    item_code nvarchar(100) NULL,
    [description] nvarchar(500) NULL,
    unit_measure nvarchar(50) NULL,
    quantity float NULL,
    qty_received float NULL,
    rejectQty float NULL,
    document_label_code nvarchar(50) NULL,
    remarks nvarchar(500) NULL
);
GO

-- A document code (numbering) and the label it prints under; the label belongs to a company.
CREATE TABLE document_codes (
    document_codes_id int IDENTITY(1,1) PRIMARY KEY,
    document_label_id int NULL,
    code nvarchar(50) NULL
);
GO

CREATE TABLE document_label (
    document_label_id int IDENTITY(1,1) PRIMARY KEY,
    company_id int NULL,
    label nvarchar(100) NULL
);
GO

-- The companies of the installation (chronos_main.dbo.company).
CREATE TABLE company (
    company_id int IDENTITY(1,1) PRIMARY KEY,
    company_name nvarchar(200) NULL,
    -- the names the label reprint's stock query reads (003 clsOUT, ForLabelReprint)
    CompanyId AS company_id,
    CompanyName AS company_name
);
GO

-- Per kind of document, the document code ids that make it, as comma-separated text.
CREATE TABLE application_settings (
    application_settings_id int IDENTITY(1,1) PRIMARY KEY,
    trans_type_purchase_order nvarchar(500) NULL,
    trans_type_purchase_order_return nvarchar(500) NULL,
    trans_type_goods_receiving nvarchar(500) NULL,
    trans_type_goods_delivery nvarchar(500) NULL,
    trans_type_stock_transfer nvarchar(500) NULL,
    trans_type_sales nvarchar(500) NULL
);
GO

-- The document statuses that end a document (completed, closed), as comma-separated text.
CREATE TABLE document_status (
    document_status_id int IDENTITY(1,1) PRIMARY KEY,
    status_completed_closed nvarchar(500) NULL
);
GO

-- Purchases by supplier (clsReports.GetPurchaseBySupplierSumm, RS027): a supplier's delivery
-- (tblsupplierteximn) with its lines (tblsupplierteximnDetail), valued in local currency.
CREATE TABLE tblsupplier (
    sup_id int IDENTITY(1,1) PRIMARY KEY,
    sup_name nvarchar(200) NULL
);
GO

CREATE TABLE tblsupplierteximn (
    sup_txn_id int IDENTITY(1,1) PRIMARY KEY,
    company_id int NULL,
    sup_id int NULL,
    sup_txn_date datetime NULL
);
GO

CREATE TABLE tblsupplierteximnDetail (
    sup_txn_detail_id int IDENTITY(1,1) PRIMARY KEY,
    sup_txn_id int NOT NULL,
    item_id int NULL,
    currency_price float NULL,
    convertion_rate float NULL,
    qty_delivered float NULL
);
GO

-- The items a delivery line names (clsReports.GetPurchaseByItemSumm, RS029): the item master's rows.
CREATE VIEW tblitem AS
SELECT intItemId AS item_id, strItemCode AS itm_code, strItemDesc AS itm_name, strItemUOM AS item_unit
FROM ITEM_MASTER_INFO;
GO

-- The captions a company gives the stock-in (TBSettingLabel) and stock-out (TBSettingLabelOUT)
-- fields; the report grids show them as their column captions (Common.LookupSettingLabel).
CREATE TABLE TBSettingLabel (
    FieldSetting nvarchar(100) NOT NULL,
    fieldcaption nvarchar(200) NULL,
    CompanyID int NOT NULL,
    Active bit NOT NULL DEFAULT 1
);
GO

CREATE TABLE TBSettingLabelOUT (
    FieldSetting nvarchar(100) NOT NULL,
    fieldcaption nvarchar(200) NULL,
    CompanyID int NOT NULL,
    Active bit NOT NULL DEFAULT 1
);
GO

-- Month-end inventory report (clsReports.GetMonthEndReport, XtraUserCtrlMonthEnd): per product,
-- location and lot, the goods received are the goods-receiving lines (GoodsReceivingRevRelDetail).
CREATE VIEW TblGRDetail AS
SELECT ItemCode AS PrdId, StoreCode AS StorageLocationId, LotNo AS LotNumber, CompanyID AS CompanyId
FROM GoodsReceivingRevRelDetail;
GO

CREATE VIEW VW_TRN_Invoice AS
SELECT ItemCode AS ProductId, LotNo AS BatchNo, StoreCode AS StorageLocationId, ReceivedDate AS REFERENCEDATE,
       Qty AS GRQty, CAST(0 AS float) AS IssueQty, CAST(0 AS float) AS SalesReturnQty, CompanyID AS CompanyId
FROM GoodsReceivingRevRelDetail;
GO

-- Stock balance per location, item and serial (clsReports.GetShelfLife, GetStockCard): the stock on
-- hand (StockTable, available rows) with the item's description and its expiry as its shelf life;
-- its storage bin's location (SB_LO_CODE, as StorageBin) for GetLocationItem.
CREATE VIEW v_stock_balance AS
SELECT s.CompanyID AS LO_COMP_ID, s.LocationCode AS LO_NAME, s.LocationCode AS LO_CODE, s.LocationCode AS LO_BARCODE, s.LocationCode AS SB_LO_CODE,
       CAST(NULL AS nvarchar(255)) AS LO_ADDRESS_1, CAST(NULL AS nvarchar(255)) AS LO_ADDRESS_2, CAST(NULL AS nvarchar(255)) AS LO_ADDRESS_3,
       s.ItemCode AS IT_CODE, i.strItemDesc AS IT_NAME, s.ItemCode AS IT_BARCODE, CAST(NULL AS nvarchar(255)) AS IT_ALT_BARCODE,
       i.strItemSpec AS IT_REMARK, s.ItemUOM AS IT_STK_UOM, s.ItemUOM AS UM_DESC, CAST(NULL AS nvarchar(255)) AS LT_DESC,
       CAST(NULL AS nvarchar(255)) AS UT_DESC, CAST(NULL AS nvarchar(255)) AS MF_DESC, CAST(NULL AS nvarchar(255)) AS SB_NAME,
       CAST(NULL AS nvarchar(255)) AS PN_NAME, s.Quantity AS IB_QUANTITY, s.Quantity AS SL_QUANTITY, CAST(0 AS float) AS SB_RESERVED_QTY,
       s.SerialNo AS IB_SERIAL_NO, s.ExpDate AS IB_SHELF_LIFE
FROM StockTable s
LEFT JOIN ITEM_MASTER_INFO i ON i.strItemCode = s.ItemCode AND i.intCompanyID = s.CompanyID
WHERE s.Status = 0;
GO

-- The month-end's adjustment, transfer, stock-take, moving-average, dispatch and on-hand lines per lot.
CREATE TABLE TblInvGRDetailSource (
    ProductId nvarchar(50) NULL,
    BatchNo nvarchar(50) NULL,
    GRIssueFlag nvarchar(10) NULL,
    IssueDate datetime NULL,
    MyBaseQty float NULL,
    TransferQty float NULL
);
GO

CREATE TABLE VW_TRN_StockTakingFiledOut (
    ProductId nvarchar(50) NULL,
    StorageLocationId nvarchar(50) NULL,
    StockTakeDetStorageLocationId nvarchar(50) NULL,
    ReferenceDate datetime NULL,
    StockTakeDetTxnQty float NULL
);
GO

CREATE TABLE VW_TRN_OnMovingAverage (
    ProductId nvarchar(50) NULL,
    BatchNumber nvarchar(50) NULL,
    StorageLocationId nvarchar(50) NULL,
    TXNDATE datetime NULL,
    AdjustmentQty float NULL
);
GO

CREATE TABLE VW_SerialDispatchedItems (
    ProductId nvarchar(50) NULL,
    BatchNo nvarchar(50) NULL,
    StorageLocationId nvarchar(50) NULL,
    RefDate datetime NULL,
    Qty float NULL,
    ItemLevelA float NULL,
    ItemLevelB float NULL
);
GO

CREATE TABLE VW_TRN_SummaryOnHandDecreasingOrderInLotNumber (
    ProductId nvarchar(50) NULL,
    BatchNo nvarchar(50) NULL,
    StorageLocationId nvarchar(50) NULL,
    CurStock float NULL
);
GO

-- Cycle count summary (clsReports.GetCycleCountSummary, XtraUserctrlStkTake): a counted line
-- (transaction_balance) of a count transaction ([transaction], type 58) for an item counted in
-- units of item_unit_qty; its status and the transaction's type are titles (title_info) of a
-- general term (general_info).
CREATE TABLE transaction_balance (
    transaction_balance_id int IDENTITY(1,1) PRIMARY KEY,
    company_id int NULL,
    term_id int NULL,
    entry_id int NULL,
    item_id int NULL,
    qty int NULL,
    record_status int NULL,
    created_by nvarchar(50) NULL,
    updated_by nvarchar(50) NULL,
    created_on datetime NULL,
    updated_on datetime NULL
);
GO

CREATE TABLE item_info (
    item_info_id int IDENTITY(1,1) PRIMARY KEY,
    company_id int NULL,
    item_unit_qty int NULL
);
GO

CREATE TABLE title_info (
    title_id int NOT NULL,
    company_id int NULL,
    general_id int NULL,
    title_name nvarchar(100) NULL
);
GO

CREATE TABLE [transaction] (
    txn_id int IDENTITY(1,1) PRIMARY KEY,
    company_id int NULL,
    term_id int NULL,
    type_id int NULL,
    txn_no nvarchar(50) NULL
);
GO

CREATE TABLE general_info (
    general_id int NOT NULL,
    term_id int NULL,
    company_id int NULL
);
GO

-- The storage bins that hold stock (clsReports.GetEmptyLocation, IV010): a location's available
-- stock rows (StockTable); a location none of them names is empty.
CREATE VIEW StorageBin AS
SELECT LocationCode AS SB_LO_CODE
FROM StockTable
WHERE Status = 0;
GO

-- The alert events the report tab's and alert details' event box lists (Common.LookupAlertEvent:
-- AlertDesc): the alerts defined (tbl_Alert).
CREATE VIEW Tsralertmaster AS
SELECT Alert_ID, EventName AS AlertDesc
FROM tbl_Alert;
GO

-- The audit trail report (clsReports.GetAuditTrail, HR005: every column, in the order written by ID):
-- the lines the document saves and confirmations write (Audit.SaveAuditTrail, AuditTrailMain).
CREATE VIEW view_audit_trail AS
SELECT ROW_NUMBER() OVER (ORDER BY ModDate) AS ID, ModuleName, TxnNo, RevTxnNo, ModUser, ModDate, Description
FROM AuditTrailMain;
GO
