-- Purchasing: the tables the purchase order, goods receiving, goods return, supplier
-- bill and supplier payment write when a document is saved, linked and confirmed, and the views
-- their screens read back. Each *.sql of this folder runs in name order on a new database.
-- Document numbers come from sp_GetNextSequence (01_core_routines.sql).

-- Status texts of the documents (ID_field names the column they are for).
CREATE TABLE Status_Table (
    ID_field nvarchar(100) NOT NULL,
    ID_value int NOT NULL,
    Description nvarchar(100) NOT NULL
);
GO
INSERT INTO Status_Table (ID_field, ID_value, Description) VALUES ('PurchaseMaster.Status', 1, 'Draft');
INSERT INTO Status_Table (ID_field, ID_value, Description) VALUES ('PurchaseMaster.Status', 1, 'ND');
INSERT INTO Status_Table (ID_field, ID_value, Description) VALUES ('PurchaseMaster.Status', 2, 'GD');
INSERT INTO Status_Table (ID_field, ID_value, Description) VALUES ('PurchaseMaster.Status', 3, 'Confirmed');
INSERT INTO Status_Table (ID_field, ID_value, Description) VALUES ('PurchaseMaster.Status', 9, 'Void');
INSERT INTO Status_Table (ID_field, ID_value, Description) VALUES ('PurchaseMaster.Status', 9, 'XO');
GO

-- ---------------------------------------------------------------- purchase order (clsNewPurchaseOrder)
-- One row per order number: the revision it now points at and the order's status (a new order's is
-- the draft's, 1, which the open-order check counts as 'ND'; the confirm sets 'GD').
CREATE TABLE purchasemaster (
    txnno nvarchar(50) NOT NULL,
    CompanyID int NOT NULL,
    revtxnno int NOT NULL,
    Status int NULL DEFAULT 1
);
GO

-- The header of each revision (positional insert, in this column order).
CREATE TABLE purchasemasterrev (
    RevTxnNo int NOT NULL,
    RevisionNo nvarchar(50) NULL,
    Status int NULL,
    TxnDate datetime NULL,
    Creator nvarchar(50) NULL,
    ModUser nvarchar(50) NULL,
    ModDate datetime NULL,
    SuppCode nvarchar(50) NULL,
    SuppName nvarchar(200) NULL,
    BillTo nvarchar(1000) NULL,
    Contact nvarchar(100) NULL,
    FaxNo nvarchar(50) NULL,
    TelNo nvarchar(50) NULL,
    PayTerm nvarchar(50) NULL,
    Currency nvarchar(10) NULL,
    ShipTo nvarchar(1000) NULL,
    ShipToSame bit NULL,
    RequestDeliveryDate datetime NULL,
    TaxID int NULL,
    ShipID int NULL,
    ShippingMethodID int NULL,
    Remark nvarchar(1000) NULL,
    DeliveryCharges float NULL,
    NetAmount float NULL,
    CompanyID int NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 nvarchar(200) NULL,
    ReserveCol8 nvarchar(200) NULL,
    ReserveCol9 datetime NULL,
    ReserveCol10 datetime NULL,
    ReserveCol11 float NULL,
    ReserveCol12 float NULL,
    ReserveCol13 float NULL,
    ReserveCol14 float NULL,
    ReserveCol15 nvarchar(1000) NULL
);
GO

-- The lines of each revision (positional insert, in this column order).
CREATE TABLE purchasemasterdetail (
    RevTxnNo int NOT NULL,
    ItemCode nvarchar(50) NULL,
    Description nvarchar(500) NULL,
    SuppItemCode nvarchar(100) NULL,
    Qty float NULL,
    UOM nvarchar(20) NULL,
    ItemPrice float NULL,
    Linetotal float NULL,
    LocalLinetotal float NULL,
    PendingLinetotal float NULL,
    qtyPending float NULL,
    FromCurr nvarchar(10) NULL,
    ToCurr nvarchar(10) NULL,
    CurrencyRate float NULL,
    TaxScheme nvarchar(50) NULL,
    TaxAmount float NULL,
    ReserveCol1 float NULL,
    ReserveCol2 float NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    MoreDesc nvarchar(1000) NULL,
    CompanyID int NULL
);
GO

-- The suppliers as the supplier pick of each purchase screen lists them (XtraFrmCommonSearch,
-- Common.LookupSupplierbyKeyword: code and name first): those the supplier editor writes.
CREATE VIEW T_Supplier AS
SELECT strSuppCode AS SupplierCode, strSuppName AS SupplierName, intSupplierID AS SupplierID, intCompanyID AS CompanyID FROM Chronos_Supplier;
GO

-- The supplier's items and last purchase price (written by each order line).
CREATE TABLE supplieritem (
    ItemCode nvarchar(50) NOT NULL,
    SuppCode nvarchar(50) NULL,
    SuppItemCode nvarchar(100) NULL,
    ItemDescp nvarchar(500) NULL,
    DefaultPrice float NULL,
    CurrencyCode nvarchar(10) NULL,
    TaxCode nvarchar(20) NULL,
    CompanyID int NOT NULL,
    Unit nvarchar(20) NULL,
    ModDate datetime NULL
);
GO

-- The item's other purchase units and the latest price paid in each.
CREATE TABLE ItemOtherUOM (
    ItemCode nvarchar(50) NOT NULL,
    PUOM nvarchar(20) NULL,
    LatestItemPrice float NULL,
    CompanyID int NOT NULL
);
GO

-- Attachments of orders and receipts by revision.
CREATE TABLE grn_master_attachment (
    AttachID bigint NOT NULL,
    RevTxnNo int NULL,
    ModUser nvarchar(50) NULL,
    FileDescrp nvarchar(500) NULL,
    FileName nvarchar(500) NULL
);
GO

-- The document an order was made from (positional insert, in this column order).
CREATE TABLE purchaseinvoice_extra_rev_rel (
    FromTxnNo nvarchar(50) NULL,
    FromRevNo int NULL,
    FromType nvarchar(20) NULL,
    ExtraTxnNo nvarchar(50) NULL,
    ExtraRevTxnNo int NULL,
    ToType nvarchar(20) NULL,
    CreateUser nvarchar(50) NULL,
    Status int NULL,
    CompanyID int NULL
);
GO

-- The documents made from an order (receipts, bills): the order's conversion checks read them.
CREATE TABLE Extra_Rev_Rel (
    PONo nvarchar(50) NULL,
    FromTxnNo nvarchar(50) NULL,
    FromRevNo int NULL,
    FromType nvarchar(20) NULL,
    ExtraTxnNo nvarchar(50) NULL,
    ExtraRevTxnNo int NULL,
    ToType nvarchar(20) NULL,
    CreateUser nvarchar(50) NULL,
    Status int NULL,
    CompanyID int NULL
);
GO

-- The id of an order as the receiving lines look it up (the revision it points at).
CREATE VIEW vwPurchaseMasterID AS
    SELECT revtxnno AS POMasterID, txnno AS PONo, CompanyID AS BasCompanyIDX FROM purchasemaster;
GO

-- ---------------------------------------------------------------- goods receiving (clsNewGoodsReceiving)
-- One row per note number: the revision it now points at.
CREATE TABLE tblTrnTransactionHd (
    strTxnNo nvarchar(50) NOT NULL,
    intCompanyID int NOT NULL,
    intRevTxnNo int NOT NULL,
    intStatus int NOT NULL,
    strFilePath nvarchar(500) NULL,
    dtmUpdatedOn datetime NULL
);
GO

-- The header of each revision.
CREATE TABLE m_GoodsReceivingRev (
    intRecID int IDENTITY(1,1) PRIMARY KEY,
    intTxnNO int NULL,
    strTxnNo nvarchar(50) NULL,
    intRevTxnNo int NOT NULL,
    strRevisionNo nvarchar(50) NULL,
    strStatus nvarchar(50) NULL,
    intSuppCompCode int NULL,
    dtTxnDate datetime NULL,
    strCreator nvarchar(50) NULL,
    strModUser nvarchar(50) NULL,
    dtModDate datetime NULL,
    strSuppCode nvarchar(50) NULL,
    strSuppName nvarchar(200) NULL,
    strBillTo nvarchar(1000) NULL,
    strContact nvarchar(100) NULL,
    strFaxNo nvarchar(50) NULL,
    strTelNo nvarchar(50) NULL,
    strShipTo nvarchar(1000) NULL,
    bShipToSame bit NULL,
    strRemark nvarchar(1000) NULL,
    intCompanyID int NULL,
    strSupplierInvoiceNo nvarchar(50) NULL,
    strSupplierDoNo nvarchar(50) NULL,
    strReceiveBy nvarchar(100) NULL,
    strReserveCol1 nvarchar(200) NULL,
    strReserveCol2 nvarchar(200) NULL,
    strReserveCol3 nvarchar(200) NULL,
    strReserveCol4 nvarchar(200) NULL,
    strReserveCol5 nvarchar(200) NULL,
    strReserveCol6 nvarchar(200) NULL,
    strReserveCol7 nvarchar(200) NULL,
    strReserveCol8 nvarchar(200) NULL,
    dtReserveCol9 datetime NULL,
    dtReserveCol10 datetime NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    strReserveCol15 nvarchar(1000) NULL
);
GO

-- Status of a note, and the supplier's company record a revision refers to.
CREATE TABLE m_GoodsReceiving (
    intTxnNO int NOT NULL,
    strStatus nvarchar(50) NULL
);
GO
CREATE TABLE m_SuppComp (
    intRecID int IDENTITY(1,1) PRIMARY KEY,
    intSuppID nvarchar(50) NULL,
    intCompanyID int NULL
);
GO

-- The lines of each revision (IDXID is the revision; the store columns for lines put into a location).
CREATE TABLE GoodsReceivingRevRelDetail (
    IDX int NULL,
    IDXID int NOT NULL,
    PONo nvarchar(50) NULL,
    ItemCode nvarchar(50) NULL,
    POMasterID int NULL,
    ItemDesc nvarchar(500) NULL,
    SuppItemCode nvarchar(100) NULL,
    FurtherDesc nvarchar(max) NULL,
    ItemType nvarchar(10) NULL,
    Qty float NULL,
    PurchaseQty float NULL,
    UOM nvarchar(20) NULL,
    PurchaseUOM nvarchar(20) NULL,
    ExpiredDate datetime NULL,
    SerialNo nvarchar(100) NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 datetime NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 datetime NULL,
    ReserveCol8 datetime NULL,
    ReserveCol9 bit NULL,
    ReserveCol10 bit NULL,
    BatchNo nvarchar(50) NULL,
    LotNo nvarchar(50) NULL,
    Packing nvarchar(50) NULL,
    ProdStage nvarchar(50) NULL,
    WoNo nvarchar(50) NULL,
    ReceivedDate datetime NULL,
    CompanyID int NULL,
    MoreDesc nvarchar(1000) NULL,
    StoreCode nvarchar(50) NULL,
    TotalStoreQty float NULL,
    StoreItemCode nvarchar(50) NULL,
    StoreItemUOM nvarchar(20) NULL
);
GO

-- Files attached to a note's revision.
CREATE TABLE m_GoodsReceivingAttach (
    intTxnNo bigint NOT NULL,
    bAttachment int NULL,
    strUser nvarchar(50) NULL,
    dtDateTime nvarchar(500) NULL,
    strFileName nvarchar(500) NULL,
    byAttachedImage varbinary(max) NULL
);
GO

-- ---------------------------------------------------------------- goods return (clsNewGoodsReturn)
CREATE TABLE eStockCard_PurchaseReturn (
    TxnNo nvarchar(50) NOT NULL,
    CompanyID int NOT NULL,
    RevTxnNo int NOT NULL
);
GO

CREATE TABLE eStockCard_PurchaseReturn_rev (
    TxnNo nvarchar(50) NOT NULL,
    RevTxnNo int NOT NULL,
    RevisionNo nvarchar(50) NULL,
    Status nvarchar(50) NULL,
    TxnDate datetime NULL,
    Creator nvarchar(50) NULL,
    ModUser nvarchar(50) NULL,
    ModDate datetime NULL,
    SuppCode nvarchar(50) NULL,
    SuppName nvarchar(200) NULL,
    BillTo nvarchar(1000) NULL,
    Contact nvarchar(100) NULL,
    FaxNo nvarchar(50) NULL,
    TelNo nvarchar(50) NULL,
    ShipTo nvarchar(1000) NULL,
    ShipToSame bit NULL,
    Remark nvarchar(1000) NULL,
    CompanyID int NULL,
    CostCenter int NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 nvarchar(200) NULL,
    ReserveCol8 nvarchar(200) NULL,
    ReserveCol9 datetime NULL,
    ReserveCol10 datetime NULL,
    ReserveCol11 float NULL,
    ReserveCol12 float NULL,
    ReserveCol13 float NULL,
    ReserveCol14 float NULL,
    ReserveCol15 nvarchar(1000) NULL,
    returnamount float NULL,
    cratio float NULL,
    currency nvarchar(10) NULL
);
GO

-- The receipt lines a return gives back.
CREATE TABLE eStockCard_PurchaseReturn_rev_release_Det (
    RevTxnNo int NOT NULL,
    TxnNo nvarchar(50) NULL,
    GRnNo nvarchar(50) NULL,
    GRnRevNo int NULL,
    ItemCode nvarchar(50) NULL,
    ItemDesc nvarchar(500) NULL,
    SuppItemCode nvarchar(100) NULL,
    ReserveQty float NULL,
    ReserveUOM nvarchar(20) NULL,
    ReceiveQty float NULL,
    ReceiveUOM nvarchar(20) NULL,
    LocCode nvarchar(50) NULL,
    SerialNo nvarchar(100) NULL,
    ReturnQty float NULL,
    ReturnUOM nvarchar(20) NULL,
    Reason nvarchar(200) NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    MoreDesc nvarchar(1000) NULL,
    ItemType nvarchar(10) NULL,
    CompanyID int NULL
);
GO

-- The supplier's billing detail the return's revision looks up (clsNewGoodsReturn.SaveMasterRev).
IF OBJECT_ID('eStockCard_Supplier_Info') IS NULL
CREATE TABLE eStockCard_Supplier_Info (
    SuppCode nvarchar(50) NULL,
    Bill nvarchar(1000) NULL
);
GO

CREATE TABLE eStockCard_Purchase_Attachment (
    AttachID bigint NOT NULL,
    RevTxnNo int NULL,
    ModUser nvarchar(50) NULL,
    ReserveCol1 nvarchar(500) NULL,
    ReserveCol2 nvarchar(500) NULL
);
GO

-- The receipt (and order) a return was made from.
CREATE TABLE eStockCard_Purchase_Pay_grp_rel (
    PONo nvarchar(50) NULL,
    FromTxnNo nvarchar(50) NULL,
    FromRevNo int NULL,
    FromType nvarchar(20) NULL,
    GoodsReturnTxnNo nvarchar(50) NULL,
    GoodsReturnRevNo int NULL,
    ToType nvarchar(20) NULL,
    ModUser nvarchar(50) NULL,
    CreationDate datetime NULL,
    CompanyID int NULL
);
GO

-- ---------------------------------------------------------------- supplier bill (clsPurchaseBill)
-- Status: nothing writes it; a new bill's is open ('O': the confirm's open check wants it other than 'P').
CREATE TABLE PurchaseBill (
    TxnID int IDENTITY(1,1) PRIMARY KEY,
    TxnNo nvarchar(50) NOT NULL,
    CompanyID int NOT NULL,
    RevTxnNo int NOT NULL,
    Status nvarchar(10) NULL DEFAULT 'O',
    PONO nvarchar(50) NULL,
    PaidAmount float NULL
);
GO

-- The orders the bill's PO pick lists (clsPurchaseBill.GetItemInfoByPO: status OP, CP or PP) and its
-- confirm sets paid amounts on (UpdateBillAmountToPurchaseOrder): another design's order table, which
-- no order save writes (the order tab writes purchasemaster).
CREATE TABLE PurchaseOrder (
    TxnNo nvarchar(50) NULL,
    PONO nvarchar(50) NULL,
    Status nvarchar(10) NULL,
    CompanyID int NULL,
    PaidAmount float NULL,
    NetAmount float NULL,
    BalanceAmount float NULL
);
GO

CREATE TABLE PurchaseBillRev (
    TxnID int NOT NULL,
    RevTxnNo int NOT NULL,
    RevisionNo nvarchar(50) NULL,
    StatusID nvarchar(10) NULL,
    TxnDate datetime NULL,
    CreatorUserID nvarchar(50) NULL,
    ModifyUserID nvarchar(50) NULL,
    ModifyDate datetime NULL,
    SuppCode nvarchar(50) NULL,
    SuppName nvarchar(200) NULL,
    BillTo nvarchar(1000) NULL,
    Contact nvarchar(100) NULL,
    FaxNo nvarchar(50) NULL,
    TelNo nvarchar(50) NULL,
    PayTerm nvarchar(50) NULL,
    Currency nvarchar(10) NULL,
    ShipTo nvarchar(1000) NULL,
    PONO nvarchar(50) NULL,
    ShipToSameAsAbove bit NULL,
    Remark nvarchar(1000) NULL,
    DeliveryCharges float NULL,
    TotalAmount float NULL,
    BalanceAmount float NULL,
    NetAmount float NULL,
    PaidAmount float NULL,
    ExchangeRate float NULL,
    CompanyID int NULL,
    CostCenter int NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 nvarchar(200) NULL,
    ReserveCol8 nvarchar(200) NULL,
    ReserveCol9 datetime NULL,
    ReserveCol10 datetime NULL,
    Reservecol11 float NULL,
    Reservecol12 float NULL,
    Reservecol13 float NULL,
    Reservecol14 float NULL,
    Reservecol15 nvarchar(1000) NULL,
    Status nvarchar(10) NULL,
    TxnNo nvarchar(50) NULL,
    NextRevTxnNo int NULL,
    FinalUpdate bit NULL
);
GO

-- The status id a new bill revision stores for its status code (clsPurchaseBill.SaveMasterRev), one row
-- per code of clsPurchaseBill.PurchaseBillStatus.
CREATE TABLE TxnStatus (
    StatusID int NOT NULL,
    StatusCode nvarchar(10) NOT NULL
);
GO
INSERT INTO TxnStatus (StatusID, StatusCode) VALUES (1, 'H');
INSERT INTO TxnStatus (StatusID, StatusCode) VALUES (2, 'O');
INSERT INTO TxnStatus (StatusID, StatusCode) VALUES (3, 'C');
INSERT INTO TxnStatus (StatusID, StatusCode) VALUES (4, 'V');
GO

-- The receipts a bill pays for.
CREATE TABLE PurchaseBillRevRel (
    RevTxnNo int NOT NULL,
    TxnNo nvarchar(50) NULL,
    Lineno int NULL,
    PONO nvarchar(50) NULL,
    GRNNO nvarchar(50) NULL,
    DOCode nvarchar(50) NULL,
    DONo nvarchar(50) NULL,
    SuppInvoice nvarchar(50) NULL,
    SuppDONO nvarchar(50) NULL,
    SuppInvoiceAmt float NULL,
    SuppInvoiceDate datetime NULL,
    ItemCode nvarchar(50) NULL,
    Description nvarchar(500) NULL,
    Qty float NULL,
    UnitCost float NULL,
    UOM nvarchar(20) NULL,
    ActualShipDate datetime NULL,
    LineTotal float NULL,
    LocalUnitCost float NULL,
    LocalLineTotal float NULL,
    SuppCurr nvarchar(10) NULL,
    CompCurr nvarchar(10) NULL,
    CurrRatio float NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 nvarchar(200) NULL,
    ReserveCol8 nvarchar(200) NULL,
    CompanyID int NULL,
    MoreDesc nvarchar(1000) NULL
);
GO

-- The document a bill was made from.
CREATE TABLE blinkfromto (
    BlinkTxnNo nvarchar(50) NULL,
    FromTxnNo nvarchar(50) NULL,
    FromRevNo int NULL,
    FromType nvarchar(20) NULL,
    ToTxnNo nvarchar(50) NULL,
    ToRevNo int NULL,
    ToType nvarchar(20) NULL,
    CreateUserID nvarchar(50) NULL,
    CreateDate datetime NULL,
    CompanyID int NULL
);
GO

-- The latest revision of each bill, as the bill screen lists and loads it.
CREATE VIEW vwLatestPurchaseBillRev AS
    SELECT b.TxnNo, r.RevTxnNo, r.RevisionNo, r.Status, r.TxnDate, r.CreatorUserID,
           r.ModifyUserID, r.ModifyUserID AS ModUserID, r.ModifyDate, r.SuppCode, r.SuppName, r.BillTo, r.Contact,
           r.TelNo, r.FaxNo, r.PayTerm, r.CostCenter, r.PONO, r.Currency, r.ShipTo, r.ShipToSameAsAbove,
           r.Remark, r.DeliveryCharges, r.TotalAmount, r.PaidAmount, r.NetAmount, r.ExchangeRate, r.CompanyID,
           r.ReserveCol1, r.ReserveCol2, r.ReserveCol3, r.ReserveCol4, r.ReserveCol5, r.ReserveCol6,
           r.ReserveCol7, r.ReserveCol8, r.ReserveCol9, r.ReserveCol10, r.Reservecol11, r.Reservecol12,
           r.Reservecol13, r.Reservecol14, r.Reservecol15
    FROM PurchaseBill b INNER JOIN PurchaseBillRev r ON r.TxnID = b.TxnID AND r.RevTxnNo = b.RevTxnNo;
GO

-- The users by id and name (the bill header shows who made and changed it).
CREATE VIEW userinfo AS
    SELECT UserID, UserName, CompanyID FROM [User];
GO

-- ---------------------------------------------------------------- supplier payment (clsNewPurchasePayment)
CREATE TABLE tblPurchasePayTxn_Master (
    PurchasePayNo nvarchar(100) NOT NULL,
    CompanyID int NOT NULL
);
GO

CREATE TABLE tblPurchasePayTxn_Revision_Master (
    PurchasePaytRevisionNo int NOT NULL,
    PurchasePayNo nvarchar(100) NULL,
    RevisionNo nvarchar(50) NULL,
    StatusCode int NULL,
    RecordStatus nvarchar(20) NULL,
    OrderType nvarchar(20) NULL,
    TxnDate datetime NULL,
    Creator nvarchar(50) NULL,
    ModUser nvarchar(50) NULL,
    ModDate datetime NULL,
    SuppCode nvarchar(50) NULL,
    SuppName nvarchar(200) NULL,
    BillTo nvarchar(1000) NULL,
    Contact nvarchar(100) NULL,
    TelNo nvarchar(50) NULL,
    FaxNo nvarchar(50) NULL,
    PayTerm nvarchar(50) NULL,
    Currency nvarchar(10) NULL,
    CurrencyRate float NULL,
    Ratio float NULL,
    BankName nvarchar(100) NULL,
    ChequeNo nvarchar(50) NULL,
    VoucherNo nvarchar(50) NULL,
    Balance float NULL,
    LessCredit float NULL,
    Remark nvarchar(1000) NULL,
    PaidAmount float NULL,
    DueAmount float NULL,
    CompanyID int NULL,
    ReserveCol1 nvarchar(200) NULL,
    ReserveCol2 nvarchar(200) NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 nvarchar(200) NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 nvarchar(200) NULL,
    ReserveCol8 nvarchar(200) NULL,
    ReserveCol9 datetime NULL,
    ReserveCol10 datetime NULL,
    ReserveCol11 float NULL,
    ReserveCol12 float NULL,
    ReserveCol13 float NULL,
    ReserveCol14 float NULL,
    ReserveCol15 nvarchar(1000) NULL
);
GO

-- The bills a payment pays.
CREATE TABLE tblPurchasePayTxn_Revision_Detail (
    PurchasePayDetailID int IDENTITY(1,1) PRIMARY KEY,
    PurchasePayTxnNo int NOT NULL,
    BillNo nvarchar(50) NULL,
    BillNoRevNo int NULL,
    BillAmount float NULL,
    PayAmount float NULL,
    Balance float NULL,
    DeliveryCharges float NULL,
    ReserveCol1 float NULL,
    ReserveCol2 float NULL,
    ReserveCol3 nvarchar(200) NULL,
    ReserveCol4 nvarchar(200) NULL,
    ReserveCol5 float NULL,
    ReserveCol6 nvarchar(200) NULL,
    ReserveCol7 nvarchar(200) NULL,
    ReserveCol9 float NULL,
    Currency nvarchar(10) NULL,
    Description nvarchar(max) NULL,
    RecordStatus nvarchar(20) NULL,
    CompanyID int NULL
);
GO

-- The captions the payment screen gives its lines' custom fields (clsCustomInfoOp, one row per field), as SUPPLIER_SETUP.
CREATE TABLE PurchasePaymentDetail (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO

CREATE TABLE tblPurchasePayPTxn_revision_attachment (
    PurchasePayAttachID bigint NOT NULL,
    PurchasePayTxnNo int NULL,
    ModUser nvarchar(50) NULL,
    filename nvarchar(500) NULL,
    filevalue nvarchar(max) NULL
);
GO

-- The bill (and order) a payment was made from.
CREATE TABLE tblpurchase_Relation (
    PONo nvarchar(50) NULL,
    From_Txn_NO nvarchar(50) NULL,
    From_RevNo int NULL,
    from_type nvarchar(20) NULL,
    to_txn_no nvarchar(50) NULL,
    to_rev_no int NULL,
    to_type nvarchar(20) NULL,
    recordStatus nvarchar(20) NULL,
    modUser nvarchar(50) NULL,
    modDate datetime NULL,
    companyID int NULL
);
GO

-- Each payment revision with its supplier's company name and the order number its conversion
-- recorded (tblpurchase_Relation), as the payment screen lists and loads it.
CREATE VIEW vw_tblpurchasepaytxn_revision_master AS
    SELECT r.*, r.SuppName AS Companyname, r.TxnDate AS PurchasePaytTxnDate,
        (SELECT MAX(rel.PONo) FROM tblpurchase_Relation rel WHERE rel.to_txn_no = r.PurchasePayNo AND rel.to_rev_no = r.PurchasePaytRevisionNo) AS PONo
    FROM tblPurchasePayTxn_Revision_Master r;
GO

-- The goods receiving revisions as the goods return reads them (its line's latest approved receipt).
CREATE VIEW eStockCard_GRN_rev AS
    SELECT strTxnNo AS txnno, intRevTxnNo AS RevTxnNo, strStatus AS status, intCompanyID AS CompanyID FROM m_GoodsReceivingRev;
GO

-- ---------------------------------------------------------------- supplier statement (PurchaseComm.AddSupplierStatement)
-- The row its lock select holds (UPDLOCK) while a posting runs; nothing writes it.
CREATE TABLE Supp_Statement_Lock (
    Supp_Code nvarchar(50) NULL
);
GO

-- A supplier's statement: the last posting (debit or credit, reference, description) and the
-- running balance, updated in place by each posting of the bill, payment and goods return.
CREATE TABLE Supplier_Statement (
    Supp_Statement_Key int IDENTITY(1,1) PRIMARY KEY,
    Supp_Code nvarchar(50) NULL,
    CompanyID int NULL,
    Supp_Debit decimal(18, 2) NULL,
    Supp_Credit decimal(18, 2) NULL,
    Supp_Balance decimal(18, 2) NULL,
    Supp_DebitTemp decimal(18, 2) NULL,
    Supp_CreditTemp decimal(18, 2) NULL,
    Supp_Reference nvarchar(50) NULL,
    Supp_TxnDescription nvarchar(50) NULL,
    Supp_User_Who nvarchar(50) NULL,
    Supp_TS datetime NULL
);
GO
