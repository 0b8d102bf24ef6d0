-- Documents: print templates and the document designer.

-- Document layouts. The print preview's selector (XtraFrmDocSelector) lists them by type
-- (report_id, document); the designer centre reads a layout by id through report_layout. Ids start
-- at 2: the selector takes 0 for "cancel" and 1 for "the default document".
CREATE TABLE report (
    report_id int IDENTITY(2,1) NOT NULL PRIMARY KEY,
    document nvarchar(200) NOT NULL,
    type nvarchar(100) NOT NULL,
    layout varbinary(max) NULL
);
GO
CREATE VIEW report_layout AS
SELECT report_id AS id, document, type, layout FROM report;
GO

-- Each document type's default layout (report.report_id).
CREATE TABLE report_setting (
    report_type nvarchar(100) NOT NULL,
    default_document_id int NULL
);
GO

-- Documents assigned to document types (clsDocumentLibrary).
CREATE TABLE ComDocRelationshipTable (
    DocumentName nvarchar(200) NULL,
    DocType nvarchar(100) NULL,
    CompanyID int NULL,
    ISSYSTEM bit NOT NULL DEFAULT 0
);
GO

-- The end-user report designer's layouts (RPT_DES_TB) and its list (RPT_SAV_TB).
CREATE TABLE RPT_DES_TB (
    REPORT_ID bigint NOT NULL PRIMARY KEY,
    REPORT_IMAGE varbinary(max) NULL
);
GO
CREATE TABLE RPT_SAV_TB (
    REPORT_ID bigint NOT NULL,
    REPORT_TITLE nvarchar(200) NULL,
    USER_ID nvarchar(50) NULL,
    CREATE_DATE nvarchar(50) NULL,
    SYS_ID int NULL,
    FOLDER int NULL,
    ACTIVE nvarchar(1) NULL
);
GO

-- The previews' reads under the names the saves write. The supplier payment's lines join the
-- bill revisions (written to PurchaseBillRev); the sales return's lines are SalesReturn_SLRRRD, by
-- revision; the goods return's header is its revision (eStockCard_PurchaseReturn_rev).
CREATE VIEW tblpurchasebilltxn_revision_master AS
SELECT TxnNo AS NewPurchaseBillNo, RevTxnNo AS PurchaseBillRevisionNo, TxnDate AS PurchaseBillTxnDate FROM PurchaseBillRev;
GO
CREATE VIEW SaleRetDetail AS
SELECT *, intRevTxnNo AS RevTxnNo FROM SalesReturn_SLRRRD;
GO
-- The sales return's custom labels, which its preview's header read loads (clsNewSalesReturn.TransactionMasterDetailAndSaveMaster.vb:85,
-- clsCustomInfoOp.LoadCustomLabel).
CREATE TABLE saleRet (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
CREATE VIEW eStockCard_PurchaseReturn_rev_release AS
SELECT * FROM eStockCard_PurchaseReturn_rev;
GO
