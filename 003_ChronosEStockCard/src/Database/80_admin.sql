-- Tables of the administration screens (003 area admin): the schema version the login checks
-- (ClsProcessDDL.RunDDL), the system settings, the layouts kept on the server, the export lists,
-- the document sequences the settings show and the handheld devices. Each *.sql of this folder runs in name order on a new database.

-- One row per schema version the database reached, the newest last. A new database is at the
-- program's version, so the login's upgrade finds nothing to do.
CREATE TABLE LEStockCardType (
    RowID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Version nvarchar(50) NOT NULL,
    UpdateDate datetime NOT NULL DEFAULT GETDATE()
);
GO
INSERT INTO LEStockCardType (Version) VALUES ('3.0.0');
GO

-- The system settings of a company (XtraFrmSystemSetting: LoadDBSetting reads, saveData_New
-- writes): flags as TRUE/FALSE text, each document's number prefix (..fx), postfix (..sx) and
-- running number (..No).
CREATE TABLE Table_System (
    sys_id nvarchar(20) NULL,
    compID int NULL,
    useSeq nvarchar(20) NULL,
    enableConv nvarchar(10) NULL,
    enablePrintTagIn nvarchar(10) NULL,
    enablePrintTagOut nvarchar(10) NULL,
    language nvarchar(20) NULL,
    Date_Format nvarchar(30) NULL,
    Date_Separator nvarchar(5) NULL,
    curr_format nvarchar(30) NULL,
    tb_curr_rate nvarchar(20) NULL,
    curr_symbol nvarchar(10) NULL,
    num_decimal nvarchar(5) NULL,
    num_currDecimal nvarchar(5) NULL,
    taxSchemeCode nvarchar(50) NULL,
    compCode nvarchar(20) NULL,
    enableAutoItem nvarchar(10) NULL,
    enableShowPrompt nvarchar(10) NULL,
    enableAllowProceed nvarchar(10) NULL,
    use_sep_seq nvarchar(10) NULL,
    pickBasedOrderNo nvarchar(10) NULL,
    allowPartPick nvarchar(10) NULL,
    compCat nvarchar(20) NULL,
    custCat nvarchar(20) NULL,
    reset_date datetime NULL,
    CashSales nvarchar(20) NULL,
    Qfx nvarchar(20) NULL,
    Qsx nvarchar(20) NULL,
    Qc nvarchar(20) NULL,
    Sfx nvarchar(20) NULL,
    Ssx nvarchar(20) NULL,
    Sc nvarchar(20) NULL,
    PKfx nvarchar(20) NULL,
    PKsx nvarchar(20) NULL,
    PKc nvarchar(20) NULL,
    PACKfx nvarchar(20) NULL,
    PACKsx nvarchar(20) NULL,
    PACKc nvarchar(20) NULL,
    DOfx nvarchar(20) NULL,
    DOsx nvarchar(20) NULL,
    DOc nvarchar(20) NULL,
    SalesPaymentfx nvarchar(20) NULL,
    SalesPaymentsx nvarchar(20) NULL,
    SalesPaymentc nvarchar(20) NULL,
    Delfx nvarchar(20) NULL,
    Delsx nvarchar(20) NULL,
    Delc nvarchar(20) NULL,
    INVfx nvarchar(20) NULL,
    INVsx nvarchar(20) NULL,
    INVc nvarchar(20) NULL,
    SRETfx nvarchar(20) NULL,
    SRETsx nvarchar(20) NULL,
    SRETc nvarchar(20) NULL,
    POfx nvarchar(20) NULL,
    POsx nvarchar(20) NULL,
    POc nvarchar(20) NULL,
    GRNfx nvarchar(20) NULL,
    GRNsx nvarchar(20) NULL,
    GRNc nvarchar(20) NULL,
    POPAYfx nvarchar(20) NULL,
    POPAYsx nvarchar(20) NULL,
    POPAYc nvarchar(20) NULL,
    BILLfx nvarchar(20) NULL,
    BILLsx nvarchar(20) NULL,
    BILLc nvarchar(20) NULL,
    GRETfx nvarchar(20) NULL,
    GRETsx nvarchar(20) NULL,
    GRETc nvarchar(20) NULL,
    CashSalesfx nvarchar(20) NULL,
    CashSalessx nvarchar(20) NULL,
    CashSalesc nvarchar(20) NULL,
    CashSalesNo nvarchar(50) NULL,
    DONo nvarchar(50) NULL,
    GoodsReturnNo nvarchar(50) NULL,
    GRNNo nvarchar(50) NULL,
    InvoiceNo nvarchar(50) NULL,
    PackingNo nvarchar(50) NULL,
    PickingNo nvarchar(50) NULL,
    PoNo nvarchar(50) NULL,
    PurchaseBillNo nvarchar(50) NULL,
    PoPayNo nvarchar(50) NULL,
    QuoteNo nvarchar(50) NULL,
    SalesReturnNo nvarchar(50) NULL,
    SalesPaymentNo nvarchar(50) NULL,
    ShipNo nvarchar(50) NULL,
    SONo nvarchar(50) NULL,
    CashSalesPrefixFoundInReportIndicator nvarchar(20) NULL,
    DOPrefixFoundInReportIndicator nvarchar(20) NULL,
    GoodsReturnPrefixFoundInReportIndicator nvarchar(20) NULL,
    GRNPrefixFoundInReportIndicator nvarchar(20) NULL,
    INVPrefixFoundInReportIndicator nvarchar(20) NULL,
    PACKPrefixFoundInReportIndicator nvarchar(20) NULL,
    PKPrefixFoundInReportIndicator nvarchar(20) NULL,
    POPrefixFoundInReportIndicator nvarchar(20) NULL,
    BILLPrefixFoundInReportIndicator nvarchar(20) NULL,
    POPAYPrefixFoundInReportIndicator nvarchar(20) NULL,
    QuotePrefixFoundInReportIndicator nvarchar(20) NULL,
    SRETPrefixFoundInReportIndicator nvarchar(20) NULL,
    SalesPaymentPrefixFoundInReportIndicator nvarchar(20) NULL,
    SOPrefixFoundInReportIndicator nvarchar(20) NULL
);
GO

-- Document running numbers the system settings show (LookupTransactionNo; CompanyID -999 when
-- each company has its own).
CREATE TABLE Sequence (
    TransactionNo nvarchar(50) NULL,
    CompanyID int NULL
);
GO

-- The current number of each stock document type (clsSequence, Type HDR-REORDER ...).
CREATE TABLE SequenceRef (
    Type nvarchar(50) NOT NULL,
    CurrentSequence nvarchar(50) NULL,
    CompanyId int NULL
);
GO

-- Screen and grid layouts saved on the server (the layout bytes are in tblBlob, LayoutData).
CREATE TABLE tblUserScreenLayout (
    ID uniqueidentifier NOT NULL DEFAULT NEWID(),
    LayoutData bigint NULL,
    ScreenID nvarchar(100) NULL,
    EditionID int NULL,
    UserID nvarchar(50) NULL
);
GO
CREATE TABLE tblUserGridLayout (
    ID uniqueidentifier NOT NULL DEFAULT NEWID(),
    LayoutData bigint NULL,
    GridID bigint NULL,
    EditionID int NULL,
    UserID nvarchar(50) NULL
);
GO

-- The screen layouts saved on the server as the system settings load them back (ScreenID is the
-- blob's number, ScreenTitle and ScreenTypeID the screen's): the ones Save Layout wrote.
CREATE VIEW VAScreenLayout AS
SELECT LayoutData AS ScreenID, ScreenID AS ScreenTypeID, CAST(NULL AS varbinary(max)) AS ScreenLayoutBlob,
    ScreenID AS ScreenTitle, EditionID AS CompanyID, CAST(NULL AS nvarchar(50)) AS userIP
FROM tblUserScreenLayout;
GO

-- The tables and columns the export wizard offers (XtraFrmExport).
CREATE TABLE tblGLTable (
    tbl_code nvarchar(50) NOT NULL,
    desc_en nvarchar(200) NULL,
    cat_code nvarchar(50) NULL,
    sort_order int NULL,
    is_active nvarchar(1) NULL
);
GO
CREATE TABLE tblGLColumn (
    col_tablecode nvarchar(50) NOT NULL,
    col_dbname nvarchar(100) NULL,
    desc_en nvarchar(200) NULL,
    col_recnum int NULL,
    col_expose int NULL,
    is_active nvarchar(1) NULL
);
GO

-- Handhelds and their licences (Database.GetDeviceManager, ActivatePDALicense; PDA centre grid).
CREATE TABLE device_manager (
    id int IDENTITY(1,1) PRIMARY KEY,
    device_id nvarchar(200) NULL,
    enckey nvarchar(200) NULL,
    year_reg nvarchar(10) NULL,
    month_reg nvarchar(10) NULL,
    day_reg nvarchar(10) NULL,
    year_exp nvarchar(10) NULL,
    month_exp nvarchar(10) NULL,
    day_exp nvarchar(10) NULL,
    plain_enckey nvarchar(200) NULL,
    plain_regdate nvarchar(50) NULL,
    plain_expdate nvarchar(50) NULL,
    IMEI_No nvarchar(100) NULL,
    Partner_ID nvarchar(100) NULL,
    Activation_Code nvarchar(200) NULL
);
GO

-- The fields each handheld operation may show, listed in the PDA centre's settings grids
-- (Database.GetINSettings, GetOUTSettings, GetStockInfoSetting, GetStockTransferSetting,
-- GetCycleCountSetting).
CREATE TABLE sett_so_integ (control_name nvarchar(100) NULL, control_type nvarchar(50) NULL, map_fld nvarchar(100) NULL, active bit NULL);
GO
CREATE TABLE sett_so_integ_out (control_name nvarchar(100) NULL, control_type nvarchar(50) NULL, map_fld nvarchar(100) NULL, active bit NULL);
GO
CREATE TABLE sett_info (label_name nvarchar(100) NULL, in_pda bit NULL, field_name nvarchar(100) NULL, field_group nvarchar(50) NULL, type nvarchar(50) NULL);
GO
CREATE TABLE sett_stock_transfer (control_name nvarchar(100) NULL, control_type nvarchar(50) NULL, map_fld nvarchar(100) NULL, active bit NULL);
GO
CREATE TABLE sett_cycle_count (control_name nvarchar(100) NULL, control_type nvarchar(50) NULL, map_fld nvarchar(100) NULL, active bit NULL);
GO

-- The fields marked for the handheld per operation (clsSettings writes them, Database.
-- GetMarkedSetting reads the marked ones for the handheld database). The IN and OUT operations'
-- tables go by the names of the warehouse's stock ledgers (60_warehouse.sql), which they are not.
CREATE TABLE StkInfo (label_name nvarchar(100) NULL, in_pda bit NULL, field_name nvarchar(100) NULL, field_group nvarchar(50) NULL, company_id int NULL);
GO
CREATE TABLE StkTrans (label_name nvarchar(100) NULL, in_pda bit NULL, field_name nvarchar(100) NULL, field_group nvarchar(50) NULL, company_id int NULL);
GO
CREATE TABLE CycleC (label_name nvarchar(100) NULL, in_pda bit NULL, field_name nvarchar(100) NULL, field_group nvarchar(50) NULL, company_id int NULL);
GO

-- The modules and their privileges the user manager loads beside the users (LookupModule,
-- LookupModulePrivileges).
CREATE TABLE ADM_MODULE (
    ID int IDENTITY(1,1) PRIMARY KEY,
    Name nvarchar(100) NULL,
    Active int NULL
);
GO
CREATE TABLE ModuleDetail (
    ID int IDENTITY(1,1) PRIMARY KEY,
    Code nvarchar(50) NULL,
    Name nvarchar(200) NULL,
    Priority int NULL
);
GO
CREATE TABLE ModuleList (
    ModuleDetailID int NULL,
    ModuleName nvarchar(100) NULL
);
GO
