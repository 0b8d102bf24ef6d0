-- Warehouse: stock transfer (ClsStockTransfer, XtraFrmStockTransfer), stock reserve and release
-- (clsStockReserve, clsStockRelease and their screens), and the stock the OUT search and the
-- transfer read (clsOUT.SearchStockCommon, ClsStockTransfer.IsSerialAvailableToTransfer).
-- Columns as the code names and reads them; one batch per table.

-- A transfer: status code (EnumDetail PickingStatus), operation task (TaskPriority), reserve columns.
CREATE TABLE S_StockTransferMaster (
    CompanyID int NULL,
    CreateDate datetime NULL DEFAULT GETDATE(),
    CreateUser nvarchar(255) NULL,
    Idx int IDENTITY(1,1),
    ModUser nvarchar(255) NULL,
    OperationTaskCode int NULL,
    ReserveCol1 nvarchar(255) NULL,
    ReserveCol10 datetime NULL,
    ReserveCol11 float NULL,
    ReserveCol12 float NULL,
    ReserveCol13 float NULL,
    ReserveCol14 float NULL,
    ReserveCol15 nvarchar(255) NULL,
    ReserveCol2 nvarchar(255) NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    ReserveCol6 nvarchar(255) NULL,
    ReserveCol7 nvarchar(255) NULL,
    ReserveCol8 nvarchar(255) NULL,
    ReserveCol9 datetime NULL,
    ScanItemCode nvarchar(255) NULL,
    ScanSerialNo nvarchar(255) NULL,
    Status nvarchar(50) NULL,
    StatusCode int NULL,
    TxnDate datetime NULL,
    TxnNo int NULL,
    UpdateDate datetime NULL
);
GO

-- Where each serial leaves from; the quantity to move is BalToTransfer (read back as TransferQty).
CREATE TABLE S_StockTransferDetailBefore (
    AvailableQty float NULL,
    BalToTransfer float NULL,
    BatchNo nvarchar(255) NULL,
    CompanyID int NULL,
    ExpiryDate datetime NULL,
    ItemCode nvarchar(255) NULL,
    LineCode int IDENTITY(1,1),
    LocationCode nvarchar(255) NULL,
    LockedQty float NULL,
    LotNo nvarchar(255) NULL,
    OrderNo nvarchar(255) NULL,
    Packing nvarchar(255) NULL,
    ProduceDate datetime NULL,
    Remark nvarchar(255) NULL,
    SerialNo nvarchar(255) NULL,
    TransferQty AS (BalToTransfer),
    TxnNo int NULL,
    UOM nvarchar(255) NULL
);
GO

-- Where each serial goes to.
CREATE TABLE S_StockTransferDetailAfter (
    BatchNo nvarchar(255) NULL,
    CompanyID int NULL,
    ExpiryDate datetime NULL,
    GetNewSerial bit NULL,
    ItemCode nvarchar(255) NULL,
    LineCode int IDENTITY(1,1),
    LocationCode nvarchar(255) NULL,
    LotNo nvarchar(255) NULL,
    OldSerialNo nvarchar(255) NULL,
    OriLocationCode nvarchar(255) NULL,
    Packing nvarchar(255) NULL,
    ProduceDate datetime NULL,
    Reason nvarchar(255) NULL,
    SerialNo nvarchar(255) NULL,
    TransferQty float NULL,
    TxnNo int NULL,
    UOM nvarchar(255) NULL
);
GO

-- Coded values by EnumName; a transfer status is looked up by Type.
CREATE TABLE EnumDetail (
    EnumName nvarchar(255) NULL,
    Idx int NULL,
    strDesc nvarchar(255) NULL,
    strValue nvarchar(255) NULL,
    Type nvarchar(50) NULL
);
GO

INSERT INTO EnumDetail (EnumName, Idx, Type, strDesc, strValue) VALUES ('PickingStatus', 1, 'OPEN', 'Open', 'OPEN');
INSERT INTO EnumDetail (EnumName, Idx, Type, strDesc, strValue) VALUES ('PickingStatus', 2, 'VOID', 'Void', 'VOID');
INSERT INTO EnumDetail (EnumName, Idx, Type, strDesc, strValue) VALUES ('PickingStatus', 185, 'CONFIRM', 'Confirmed', 'CONFIRM');
GO

-- Operation tasks by code.
CREATE TABLE TaskPriority (
    Code nvarchar(255) NULL,
    CompanyID int NULL,
    Idx int IDENTITY(1,1)
);
GO

-- Stock on hand per serial and location (Status 0 = available).
CREATE TABLE StockTable (
    CompanyID int NULL,
    Created nvarchar(255) NULL,
    CustomField1 nvarchar(255) NULL,
    CustomField2 nvarchar(255) NULL,
    CustomField3 nvarchar(255) NULL,
    CustomField4 nvarchar(255) NULL,
    CustomField5 nvarchar(255) NULL,
    ExpDate datetime NULL,
    ID float NULL,
    ItemCode nvarchar(255) NULL,
    ItemUOM nvarchar(255) NULL,
    LastModified nvarchar(255) NULL,
    LastTxnNo int NULL,
    LastTxnType nvarchar(255) NULL,
    LocationCode nvarchar(255) NULL,
    Quantity float NULL,
    SerialNo nvarchar(255) NULL,
    Status bit NULL
);
GO

-- The stock IN ledger per serial is the stock on hand (StockTable, which the OUT search reads):
-- the transfer's availability check and the IN price lookup read it under this name.
CREATE VIEW [IN] AS
SELECT CompanyID, CAST(NULL AS float) AS PRICE, SerialNo, LocationCode, ItemCode, ItemUOM AS UOM, Quantity AS TxnLedgerQty
FROM StockTable WHERE Status = 0;
GO

-- A serial with all it carries (Common.LookupSerialCompleteInfo, which the transfer's confirm reads): the stock on hand.
-- The serial and its item come first: the common search's serial list (LookupSerialNobyKeyword) shows columns 0 and 1.
CREATE VIEW vw_SerialNumberComplete AS
SELECT SerialNo, ItemCode, CompanyID, Created, CustomField1, CustomField2, CustomField3, CustomField4, CustomField5, ExpDate, ID,
       ItemUOM, LastModified, LastTxnNo, LastTxnType, LocationCode, Quantity, Status
FROM StockTable;
GO

-- The serials a typed serial is checked against (Common.IsValidSerialNo: the advanced search's serial box): the stock's serials.
CREATE VIEW Serial AS
SELECT SerialNo, ItemCode, CompanyID, LocationCode, Quantity, Status
FROM StockTable;
GO

-- Ledger of the stock OUT postings per serial.
-- Ledger of the stock OUT postings per serial.
CREATE TABLE [OUT] (
    LocationCode nvarchar(255) NULL,
    SerialNo nvarchar(255) NULL,
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    TxnLedgerQty float NULL,
    CompanyID int NULL
);
GO

-- Serial registrations that take stock away (ledger like [OUT]).
CREATE TABLE SerialReg (
    LocationCode nvarchar(255) NULL,
    SerialNo nvarchar(255) NULL,
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    TxnLedgerQty float NULL,
    CompanyID int NULL
);
GO

-- Serial registrations that take stock away (ledger like [OUT]).
CREATE TABLE SerialReg2 (
    LocationCode nvarchar(255) NULL,
    SerialNo nvarchar(255) NULL,
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    TxnLedgerQty float NULL,
    CompanyID int NULL
);
GO

-- Quantities of serials locked at a location.
CREATE TABLE SerialLocked (
    CompanyID int NULL,
    IDX int NULL,
    ItemCode nvarchar(255) NULL,
    LocationCode nvarchar(255) NULL,
    LockedQty float NULL,
    SerialNo nvarchar(255) NULL,
    UOM nvarchar(255) NULL
);
GO


CREATE TABLE Warehouse (
    BinLocation nvarchar(255) NULL,
    Companyid int NULL,
    LocationLength nvarchar(255) NULL,
    WarehouseCode nvarchar(255) NULL
);
GO

CREATE TABLE LocationBalQtyLimit (
    BalanceQty float NULL,
    Capacity float NULL,
    CompanyID int NULL,
    ItemCode nvarchar(255) NULL,
    ItemUOM nvarchar(255) NULL,
    LimitID int NULL,
    LocationCode nvarchar(255) NULL,
    Status int NULL
);
GO

-- The OUT posting (clsOUT.InsertOUTTransaction): the item balance it takes the quantity out of,
-- the OUT ledger per serial, the location capacity and the depot it reads.
CREATE TABLE InventoryMovement (
    Quantity float NULL,
    ReserveQty float NULL,
    QuantityOut float NULL,
    ReserveQtyOut float NULL,
    OtherRefNo float NULL,
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    CompanyID int NULL
);
GO

CREATE TABLE SrMovementHistory (
    LastTxnNo int NULL,
    LastTxnLineNo int NULL,
    LastTxnStockType nvarchar(255) NULL,
    SerialNo nvarchar(255) NULL,
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    Qty float NULL,
    LocationCode nvarchar(255) NULL,
    WarehouseCode nvarchar(255) NULL,
    LastModified nvarchar(255) NULL,
    SvrStockQty float NULL,
    StockQty float NULL,
    CompanyID int NULL,
    CustomField1 nvarchar(255) NULL,
    CustomField2 nvarchar(255) NULL,
    CustomField3 nvarchar(255) NULL,
    CustomField4 nvarchar(255) NULL,
    CustomField5 nvarchar(255) NULL
);
GO

CREATE TABLE WarehouseStockLimit (
    WarehouseCode nvarchar(255) NULL,
    Capacity float NULL,
    Status int NULL
);
GO

CREATE TABLE Depot (
    CompanyID int NULL,
    IsCustomer bit NULL,
    CustomerCode nvarchar(255) NULL
);
GO

-- The average cost per item and UOM, the IN ledger's cost columns and the container transactions
-- the IN and OUT postings re-cost (clsIN.CalculateAverageCost).
CREATE TABLE IC (
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    AvgCos float NULL,
    AvgPrice float NULL,
    Modified datetime NULL,
    ModifiedBy nvarchar(255) NULL,
    CreatedBy nvarchar(255) NULL
);
GO

CREATE TABLE InLog (
    TxnNo int NULL,
    SeqNo int NULL,
    InBalAvgCos float NULL,
    InBalPrice float NULL,
    OutCost float NULL,
    NewAvgPrice float NULL
);
GO

CREATE TABLE IN_Container_Txn (
    ItemCode nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    CompanyID int NULL,
    InBalAvgCos float NULL
);
GO

-- The location's serial balance the postings recount (clsLocation.RecalculateBalSerialNo).
CREATE PROCEDURE spu_ec_recalculate_bal_sn @LocationCode nvarchar(255)
AS
BEGIN
    UPDATE LocationBalQtyLimit SET BalanceQty = (SELECT SUM(Quantity) FROM StockTable
        WHERE StockTable.LocationCode = LocationBalQtyLimit.LocationCode AND StockTable.ItemCode = LocationBalQtyLimit.ItemCode
        AND StockTable.CompanyID = LocationBalQtyLimit.CompanyID)
    WHERE LocationCode = @LocationCode;
END
GO

-- The migration's inventory (item_code, uom, company_id) under the names the OUT posting reads it
-- (clsOUT.UpdateInventoryTable: ItemCode, CompanyID) and the stock figures it writes.
ALTER TABLE inventory ADD ItemCode AS item_code;
GO
ALTER TABLE inventory ADD CompanyID AS company_id;
GO
ALTER TABLE inventory ADD Ratio float NULL, FullStock float NULL, ReserveStock float NULL, Stock float NULL;
GO

CREATE TABLE eSC_MS00_Reserve (
    Company_id int NULL,
    Reserve_Active int NULL,
    Reserve_Closed int NULL,
    Reserve_Customer nvarchar(255) NULL,
    Reserve_Customer_Int1 nvarchar(255) NULL,
    Reserve_Customer_Int2 nvarchar(255) NULL,
    Reserve_Customer_Text1 nvarchar(255) NULL,
    Reserve_Customer_Text2 nvarchar(255) NULL,
    Reserve_Customer_Text3 nvarchar(255) NULL,
    Reserve_Customer_Text4 nvarchar(255) NULL,
    Reserve_Customer_Text5 nvarchar(255) NULL,
    Reserve_Customer_Text6 nvarchar(255) NULL,
    Reserve_Customer_Text7 nvarchar(255) NULL,
    Reserve_Customer_Text8 nvarchar(255) NULL,
    Reserve_Customer_Text9 nvarchar(255) NULL,
    Reserve_Date datetime NULL,
    Reserve_No nvarchar(255) NULL
);
GO

CREATE TABLE eSC_MS00_Customer (
    Company_id int NULL,
    Customer_Code nvarchar(255) NULL,
    Customer_Id int NULL,
    Customer_Name nvarchar(255) NULL
);
GO

CREATE TABLE eSC_MS00_Item (
    Company_id int NULL,
    Item_Code nvarchar(255) NULL,
    Item_Desc nvarchar(255) NULL,
    Item_ID int NULL
);
GO

CREATE TABLE eSC_MS00_Location (
    Company_id int NULL,
    Location_id int NULL
);
GO

CREATE TABLE eSC_MS00_Serial (
    Company_id int NULL,
    item_code nvarchar(255) NULL,
    Serial_No nvarchar(255) NULL,
    Serial_Status int NULL,
    STATUES nvarchar(255) NULL
);
GO

CREATE TABLE RESERVEINVENTORY (
    Company_id int NULL,
    DeliverQty float NULL,
    InvoicedQty float NULL,
    Outstand_Qty float NULL,
    Reserve_Inv_Detail_No nvarchar(255) NULL,
    Reserve_Inv_ID int NULL,
    Reserve_Inv_Item_Code nvarchar(255) NULL,
    Reserve_Inv_Location_id int NULL,
    Reserve_Inv_Qty float NULL,
    Reserve_Inv_Status_id int NULL,
    Reserve_Inv_Uom nvarchar(255) NULL,
    Reserve_No nvarchar(255) NULL,
    ReserveInv_ID int NULL
);
GO

CREATE TABLE SERIALINVENTORY (
    Company_id int NULL,
    Reserve_ID int NULL,
    Serial_IN_Location nvarchar(255) NULL,
    Serial_Location nvarchar(255) NULL,
    Serial_No nvarchar(255) NULL
);
GO

CREATE TABLE RECEIVEINVENTORY (
    Company_id int NULL,
    Convert_Rate float NULL,
    INV_DETAIL_NO nvarchar(255) NULL,
    Item_Remark nvarchar(255) NULL,
    PO_No nvarchar(255) NULL,
    Receive_Date datetime NULL,
    Receive_Inv_ID int NULL,
    Serial_No nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    WX_Cost float NULL
);
GO

CREATE TABLE SERIALTXN (
    Company_id int NULL,
    Create_Datetime datetime NULL,
    Create_UserID nvarchar(255) NULL,
    Qty float NULL,
    Receive_Inv_ID int NULL,
    Ref_No nvarchar(255) NULL,
    Serial_No nvarchar(255) NULL
);
GO

CREATE TABLE LOTTXN (
    Qty float NULL,
    serial_no nvarchar(255) NULL
);
GO

CREATE TABLE StkReserveitem (
    item_code nvarchar(100) NULL,
    serial_no nvarchar(100) NULL,
    intCompanyID int NULL,
    AvailableQty float NULL,
    dtModified datetime NULL,
    dtReserved datetime NULL,
    intReservedQty int NULL,
    ReservedQty float NULL
);
GO

-- Reserved quantity per serial (inserted by position).
CREATE TABLE StkReserveSn (
    SerialNo nvarchar(100) NULL,
    ReservedQty float NULL,
    UserID nvarchar(50) NULL,
    RefNo nvarchar(50) NULL
);
GO

-- Reserved and available quantity per item and unit.
CREATE TABLE StkReserveUom (
    item_code nvarchar(100) NULL,
    uom nvarchar(50) NULL,
    ReservedQty float NULL,
    AvailableQty float NULL,
    dtReserved datetime NULL,
    dtModified datetime NULL,
    intCompanyID int NULL
);
GO

-- A reservation (clsStockReserve.Save inserts by position, in this order).
CREATE TABLE StockReserveHeader (
    intTxnNo int NULL,
    strCreatorUserID nvarchar(50) NULL,
    strCreatorDatetime nvarchar(50) NULL,
    strCustomerID nvarchar(100) NULL,
    strRemark nvarchar(255) NULL,
    strTxnStatusID int NULL,
    intCompanyID int NULL,
    StrReserveCol1 nvarchar(255) NULL,
    StrReserveCol2 nvarchar(255) NULL,
    StrReserveCol3 nvarchar(255) NULL,
    StrReserveCol4 nvarchar(255) NULL,
    StrReserveCol5 nvarchar(255) NULL,
    StrReserveCol6 nvarchar(255) NULL,
    StrReserveCol7 nvarchar(255) NULL,
    StrReserveCol8 nvarchar(255) NULL,
    bReserveCol9 bit NULL,
    bReserveCol10 bit NULL,
    dtReserveCol11 datetime NULL,
    dtReserveCol12 datetime NULL,
    dblReserveCol13 float NULL,
    dblReserveCol14 float NULL,
    strReserveCol15 nvarchar(255) NULL
);
GO

-- Its lines, by position as inserted.
CREATE TABLE StockReserveDetails (
    intTxnNo int NULL,
    strLocationCode nvarchar(50) NULL,
    strSerialNo nvarchar(100) NULL,
    strItemCode nvarchar(100) NULL,
    strItemDesc nvarchar(255) NULL,
    dblAvailableQty float NULL,
    dblReserveQty float NULL,
    strUOM nvarchar(50) NULL,
    strTxnTask nvarchar(100) NULL,
    strItemRemark nvarchar(255) NULL,
    strItemStatusID int NULL,
    strSerialNo2 nvarchar(100) NULL
);
GO

CREATE TABLE StockRelease (
    Company_ID int NULL,
    Create_Datetime datetime NULL,
    Create_UserID int NULL,
    Remark nvarchar(255) NULL,
    Reserve_Col1 nvarchar(255) NULL,
    Reserve_Col10 int NULL,
    Reserve_Col11 nvarchar(255) NULL,
    Reserve_Col12 nvarchar(255) NULL,
    Reserve_Col13 nvarchar(255) NULL,
    Reserve_Col14 nvarchar(255) NULL,
    Reserve_Col15 nvarchar(255) NULL,
    Reserve_Col2 nvarchar(255) NULL,
    Reserve_Col3 nvarchar(255) NULL,
    Reserve_Col4 nvarchar(255) NULL,
    Reserve_Col5 nvarchar(255) NULL,
    Reserve_Col6 nvarchar(255) NULL,
    Reserve_Col7 nvarchar(255) NULL,
    Reserve_Col8 nvarchar(255) NULL,
    Reserve_Col9 int NULL,
    Tnx_status_id int NULL,
    Txn_No nvarchar(255) NULL
);
GO

CREATE TABLE StockReleaseDetails (
    Item_Code nvarchar(255) NULL,
    Item_Desc nvarchar(255) NULL,
    Item_Remark nvarchar(255) NULL,
    Item_Status_ID int NULL,
    Location_Code nvarchar(255) NULL,
    Release_Qty float NULL,
    Reserve_ID int NULL,
    Reserve_No nvarchar(255) NULL,
    Reserve_Qty float NULL,
    Serial_No nvarchar(255) NULL,
    Txn_No nvarchar(255) NULL,
    Txn_Task nvarchar(255) NULL,
    UOM nvarchar(255) NULL
);
GO

CREATE TABLE StockUOMDetails (
    intCompanyID int NULL,
    item_code nvarchar(255) NULL,
    serial_no nvarchar(255) NULL,
    unit_qty float NULL,
    uom nvarchar(255) NULL
);
GO

-- The additional-info fields of the IN and OUT screens (Common.LookupINField, LookupOUTField):
-- one field list; the screens read it through the two view names.
CREATE TABLE IN_CUSTOMTABLENAME (
    TableID int NULL,
    TableName nvarchar(255) NULL
);
GO

CREATE TABLE IN_CUSTOMFIELD (
    AdvanceSearch int NULL,
    CompanyID int NULL,
    FIELDDB int NULL,
    fieldforreport int NULL,
    FieldName nvarchar(255) NULL,
    OUT_L_EXCLUDELIST int NULL,
    OUT_R_EXCLUDELIST int NULL,
    Parameter int NULL,
    TableID int NULL,
    -- a field as the IN/OUT postings and the IN screen read it (clsIN Comment_fld "Field", "Type"; the transfer's rows)
    Field nvarchar(255) NULL,
    Type nvarchar(50) NULL,
    Mandatory nvarchar(1) NULL,
    Value nvarchar(255) NULL,
    -- the kind of field (Placement, Processing, Customer, AdvancedSearchBy...) the OUT posting picks its fields by
    StrType nvarchar(255) NULL
);
GO

CREATE VIEW vewCustomField AS SELECT * FROM IN_CUSTOMFIELD;
GO

CREATE VIEW vewCustomOUTField AS SELECT * FROM IN_CUSTOMFIELD;
GO

-- The defined storage locations the IN screen counts before it searches (Common.IsEnoughLocation).
CREATE TABLE setLocation (
    fbintDeleted int NULL,
    fbstrLocationID nvarchar(255) NULL
);
GO

-- The stock transaction types under the name the OUT screen's advanced search and the task look-ups
-- read them (Common.LookupSRTxnType, GetTxnTaskCodeFromDesc): the types clsSrTxnType writes.
CREATE VIEW TSRSRTxnType AS
SELECT intSrTxnTypeID AS RowNum, strDesc AS Description, CAST(NULL AS nvarchar(255)) AS TableName,
    CAST(NULL AS nvarchar(255)) AS OuterJoinTable, CAST(0 AS bit) AS IsVoidStock, CAST(0 AS bit) AS IsLimited,
    strCode AS AltDescp, intCompanyID AS CompanyID
FROM tblSrTxnType;
GO

-- The locations under the name the opening-inventory import checks each sheet row against
-- (Common.IsValidLocationCode): the ones clsLocation.InsertLocation writes; none is the initial
-- location, an active one has status 1 (as tblLocation reads it). The reports and look-ups read
-- them as LocCode (Common.LookupLocationBasic), location_id/Location_Code (clsReports.InventoryAgingByCost,
-- XtraUserctrlStkTake), Description (the report tab's location box) and LO_* (clsReports.StockCardDailyStockAndShelfLife: an
-- inactive location is disabled).
CREATE VIEW Location AS
SELECT strLocationCode AS LocationCode, strLocationDesc AS LocationDesc, strLocationDesc AS Description, 0 AS IsLocationInitial,
    CASE WHEN intStatus IS NULL OR intStatus = 1 THEN 1 ELSE 0 END AS IsActive,
    strLocationCode AS LocCode, strLocationCode AS location_id, strLocationCode AS Location_Code,
    strLocationCode AS LO_CODE, strLocationDesc AS LO_NAME, CAST(NULL AS nvarchar(255)) AS LO_ADDRESS_1,
    CAST(NULL AS nvarchar(255)) AS LO_ADDRESS_2, CAST(NULL AS nvarchar(255)) AS LO_ADDRESS_3,
    CASE WHEN intStatus IS NULL OR intStatus = 1 THEN 0 ELSE 1 END AS LO_DISABLED,
    CAST(NULL AS int) AS Id, strLocationCode AS Code, CAST(NULL AS nvarchar(255)) AS Description2
FROM nDownLoad_Location;
GO

-- The locations under the name the IN confirm's location check reads them (clsINTran.ValidateLoc:
-- LocationCode, Status 1 when active, Locked): the ones clsLocation.InsertLocation writes, none locked.
CREATE VIEW dtLocation AS
SELECT strLocationCode AS LocationCode, CASE WHEN intStatus IS NULL THEN 1 ELSE intStatus END AS Status, 0 AS Locked
FROM nDownLoad_Location;
GO

-- The items under the name the OUT screen's picture look-up reads them (Common.LookupItemPictureID):
-- the item master's rows and their picture (btImag, the tblImage row clsPublic.SavePhotoData writes);
-- the inventory reports read them as ID, CODE, DESCRIPTION, EXTENDED_DESCRIPTION (clsReports.InventorySummaryAndDetails).
CREATE VIEW IN_ITEM AS
SELECT strItemCode AS ItemCode, intCompanyID AS companyid, btImag AS Pictureid,
    intItemId AS ID, strItemCode AS CODE, strItemDesc AS DESCRIPTION, strItemSpec AS EXTENDED_DESCRIPTION
FROM ITEM_MASTER_INFO;
GO

-- The items under the name the IN screen's item check reads them (Common.LookupItem: PRO_CP_FK,
-- PRO_Code, PRO_Sts 3 when active; XtraFrmStorage's label rows read ItemName, ItemUOM, ItemSpec,
-- ItemCategory, ItemGroup, its item box's list ITEMDESCRIPTION, UOM, item_spec, CATEGORY, ITEMGROUP as
-- tblCompanyItem names them): the item master's rows, a voided one not active.
CREATE VIEW Product AS
SELECT intCompanyID AS PRO_CP_FK, strItemCode AS PRO_Code, CASE WHEN bVoid = 1 THEN 2 ELSE 3 END AS PRO_Sts,
    strItemCode AS ItemCode, strItemDesc AS ItemName, strItemUOM AS ItemUOM, strItemSpec AS ItemSpec,
    strItemCategory AS ItemCategory, strItemGroup AS ItemGroup,
    strItemDesc AS ITEMDESCRIPTION, strItemUOM AS UOM, strItemSpec AS item_spec, strItemCategory AS CATEGORY, strItemGroup AS ITEMGROUP
FROM ITEM_MASTER_INFO;
GO

-- An item's details under the name the IN screen's Add Info reads them (Common.LookupItemDetailByItemCode:
-- companyid, ItemCode, in ItemSortOrder; it copies each column whose name a text field carries): the
-- item master's row.
CREATE VIEW vewItemSST AS
SELECT intCompanyID AS companyid, strItemCode AS ItemCode, ITEM_MASTER_INFO.*
FROM ITEM_MASTER_INFO;
GO

-- The days an item may stay without a transaction, per transaction type, which Add Info dates its
-- condition field by (XtraFrmStorageAddInfo.CreateTempLoginLocker; no row: 100 days).
CREATE TABLE ItemCondition (
    ItemCode nvarchar(255) NULL,
    CompanyID int NULL,
    TxnType nvarchar(255) NULL,
    DateNotInTxnDays int NULL
);
GO

-- The units an item is kept in, under the name the item unit look-up reads them (Common.LookupItemUOM:
-- item_code, company_id, uom_id, in order of primary_package_qty; its readers take UOM, Description,
-- IC on the OUT screen, ItemCode on the sales screens, uomcode/uomdesc on the purchase order): the item's
-- units the item screen writes (ITEM_UOM_INFO) with their unit row.
CREATE VIEW item_package AS
SELECT i.strItemCode AS item_code, i.intCompanyID AS company_id, u.intUOMID AS uom_id, CAST(1 AS float) AS primary_package_qty,
    i.strItemUOM AS UOM, u.strDescription AS Description, i.strItemCode AS IC, i.strItemCode AS ItemCode,
    i.strItemUOM AS uomcode, u.strDescription AS uomdesc
FROM ITEM_UOM_INFO i LEFT JOIN tbUOM u ON u.strUOMCode = i.strItemUOM AND u.intCompanyID = i.intCompanyID;
GO

-- A stock edit's header (clsStockEdit.SaveTxn adds it; Confirm's UpdateMaster sets the user, date,
-- remark and reserve columns the screen's boxes give).
CREATE TABLE cpEditAudit (
    TxnNo int NOT NULL,
    TxnDatetime datetime NULL,
    CreatorUserID nvarchar(255) NULL,
    StatusID int NULL,
    CompanyID int NULL,
    LastModifiedUserID nvarchar(255) NULL,
    LastModifiedDate datetime NULL,
    Remark nvarchar(max) NULL,
    ReserveCol1 nvarchar(255) NULL,
    ReserveCol2 nvarchar(255) NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    ReserveCol6 nvarchar(255) NULL,
    ReserveCol7 nvarchar(255) NULL,
    ReserveCol8 nvarchar(255) NULL,
    ReserveCol9 float NULL,
    ReserveCol10 float NULL,
    ReserveCol11 float NULL,
    ReserveCol12 float NULL,
    ReserveCol13 datetime NULL,
    ReserveCol14 datetime NULL,
    ReserveCol15 nvarchar(max) NULL
);
GO
-- The stock edit screen's list of edits (clsStockEdit.GetStockEditTxn) reads the same headers as AuditTrail.
CREATE VIEW AuditTrail AS
SELECT TxnNo, TxnDatetime, CreatorUserID, LastModifiedDate AS UpdateDatetime, LastModifiedUserID AS UpdateUserID,
       StatusID, Remark, CompanyID, ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5, ReserveCol6,
       ReserveCol7, ReserveCol8, ReserveCol9, ReserveCol10, ReserveCol11, ReserveCol12, ReserveCol13, ReserveCol14,
       ReserveCol15
FROM cpEditAudit;
GO
-- A voided stock edit's audit line (clsStockEdit.Void adds it; GetEditAudit_Info reads it by TXN_No).
CREATE TABLE SCG_Stock_Edit_Audit (
    CompanyID int NULL,
    Remark nvarchar(max) NULL,
    ReserveCol1 nvarchar(255) NULL,
    ReserveCol2 nvarchar(255) NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    ReserveCol6 nvarchar(255) NULL,
    ReserveCol7 nvarchar(255) NULL,
    ReserveCol8 nvarchar(255) NULL,
    ReserveCol9 float NULL,
    ReserveCol10 float NULL,
    ReserveCol11 float NULL,
    ReserveCol12 float NULL,
    ReserveCol13 datetime NULL,
    ReserveCol14 datetime NULL,
    ReserveCol15 nvarchar(max) NULL,
    TXN_No nvarchar(50) NULL
);
GO
