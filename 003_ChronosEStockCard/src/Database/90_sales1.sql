-- Sales part 1: quotation (clsSalesQuotation), sales order (clsNewSalesOrder), picking list
-- (clsNewSalesPicking) and cash sale (clsNewCashSalesOrder) with their screens: the tables only
-- these read and write, with the columns the code names; one batch per table.

CREATE TABLE arcustomer (
    balance float NULL,
    Code nvarchar(255) NULL,
    id int NULL,
    Name nvarchar(255) NULL
);
GO

CREATE TABLE chronos_account (
    name nvarchar(255) NULL,
    reference nvarchar(255) NULL
);
GO

CREATE TABLE chronos_address (
    code nvarchar(255) NULL,
    name nvarchar(255) NULL
);
GO

CREATE TABLE chronos_category (
    code nvarchar(255) NULL,
    name nvarchar(255) NULL
);
GO

CREATE TABLE chronos_employee (
    code nvarchar(255) NULL,
    name nvarchar(255) NULL
);
GO

CREATE TABLE chronos_item (
    code nvarchar(255) NULL,
    description nvarchar(255) NULL,
    name nvarchar(255) NULL,
    revision nvarchar(255) NULL
);
GO

CREATE TABLE chronos_item_group (
    code nvarchar(255) NULL,
    description nvarchar(255) NULL
);
GO

CREATE TABLE chronos_item_unit (
    code nvarchar(255) NULL
);
GO

CREATE TABLE chronos_profile (
    company_id int NULL,
    creator_user nvarchar(255) NULL,
    mod_user nvarchar(255) NULL,
    modified_time datetime NULL
);
GO

CREATE TABLE chronos_project_bom (
    code nvarchar(255) NULL,
    name nvarchar(255) NULL
);
GO

CREATE TABLE chronos_sales_item (
    DO_qty float NULL,
    item_key nvarchar(255) NULL,
    ORDER_qty float NULL,
    ref_txn_no nvarchar(255) NULL,
    sales_order_item_ref_txn_no nvarchar(255) NULL,
    unit_key nvarchar(255) NULL
);
GO

CREATE TABLE chronos_sales_order (
    bol_kapal varchar(255) NULL,
    company_id int NULL,
    do_key nvarchar(255) NULL,
    do_NO nvarchar(255) NULL,
    nama_ekspedisi varchar(255) NULL,
    sales_order_key nvarchar(255) NULL
);
GO

CREATE TABLE chronos_sales_order_item (
    bom_key nvarchar(255) NULL,
    bom_unit_key nvarchar(255) NULL,
    item_key nvarchar(255) NULL,
    REF_TXN_NO nvarchar(255) NULL,
    sales_transaction_ref_txn_no nvarchar(255) NULL
);
GO

CREATE TABLE chronos_sales_order_item_shipping_line (
    sales_order_item_ref_txn_no nvarchar(255) NULL,
    sales_shipping_line_ref_txn_no nvarchar(255) NULL
);
GO

CREATE TABLE chronos_sales_shipping_line (
    modified_time float NULL,
    ref_txn_no nvarchar(255) NULL
);
GO

CREATE TABLE chronos_sales_transaction (
    account_key nvarchar(255) NULL,
    creator_user nvarchar(255) NULL,
    currency_key nvarchar(255) NULL,
    currency_rate float NULL,
    customer_key nvarchar(255) NULL,
    customer_po_no nvarchar(255) NULL,
    delivery_date varchar(255) NULL,
    DO_qty float NULL,
    document_no nvarchar(255) NULL,
    employee_key nvarchar(255) NULL,
    mod_user nvarchar(255) NULL,
    modified_time datetime NULL,
    notes nvarchar(255) NULL,
    open_flag varchar(255) NULL,
    project_key nvarchar(255) NULL,
    quotation_key nvarchar(255) NULL,
    ref_doc_no nvarchar(255) NULL,
    ref_txn_no nvarchar(255) NULL,
    revision nvarchar(255) NULL,
    sales_order_item_ref_txn_no nvarchar(255) NULL,
    sales_order_key nvarchar(255) NULL,
    Status varchar(255) NULL,
    type_desc nvarchar(255) NULL
);
GO

CREATE TABLE CPMSys_Register (
    intCompanyID int NULL,
    intNewDB14 int NULL,
    strCode nvarchar(255) NULL
);
GO

CREATE TABLE CurrentNoTable (
    ColName nvarchar(255) NULL,
    CurrentNo nvarchar(255) NULL
);
GO

CREATE TABLE cusrealbcp (
    salesorderid int NULL,
    SC nvarchar(255) NULL
);
GO

-- The customers as the quotation's list and header queries join them for the customer's name
-- (clsSalesQuotation.vb:377/611/626, CM): the ones the customer editor writes, with their currency.
CREATE VIEW CustMast AS
SELECT strCustCode AS strCode, strCustName AS strName, strCustCurr AS intCurrencyID FROM CustomerInfo;
GO

CREATE TABLE CUSTOMER_ADDR (
    ADDRESS1 nvarchar(255) NULL,
    ADDRESS2 nvarchar(255) NULL,
    ADDRESS3 nvarchar(255) NULL,
    ADDRESS4 nvarchar(255) NULL,
    CONTACT_PERSON nvarchar(255) NULL,
    CUST_ADDR_ID int NULL
);
GO

CREATE TABLE Customer_Issue_Revision_Info (
    Customer_Issue_RefNo nvarchar(255) NULL,
    Customer_Issue_Revision_RefNo nvarchar(255) NULL
);
GO

CREATE TABLE Customer_Issue_Revision_Rel_Detail (
    Company_ID int NULL,
    Customer_Issue_RefNo nvarchar(255) NULL,
    Customer_Issue_Revision_RefNo nvarchar(255) NULL,
    Is_Cancelled bit NULL,
    Sales_Delivery_Order_Revision_RefNo nvarchar(255) NULL,
    Sales_Picking_Line_Item_No nvarchar(255) NULL,
    Sales_Picking_RefNo nvarchar(255) NULL,
    Sales_Picking_Revision_RefNo nvarchar(255) NULL
);
GO

CREATE TABLE custommade_SalesOrderPickingHeader (
    BillingDate datetime NULL,
    BillingNo nvarchar(255) NULL,
    companyid int NULL,
    createuserid int NULL,
    DueDate datetime NULL,
    modifyuserid int NULL,
    PickingNo nvarchar(255) NULL,
    salesorderid int NULL,
    SalesPersonID int NULL,
    Status int NULL,
    TxnDate datetime NULL
);
GO

CREATE TABLE custommade_SalesPerson (
    Code nvarchar(255) NULL,
    ID int NULL,
    Name nvarchar(255) NULL
);
GO

CREATE TABLE docStatus (
    strDocStatus nvarchar(255) NULL,
    strDocType nvarchar(255) NULL
);
GO

CREATE TABLE DocTxnLink (
    LinkSrcTxn varchar(255) NULL,
    LinkSrcTxnItemKey nvarchar(255) NULL,
    LinkSrcTxnNo int NULL,
    LinkSrcTxnRevNo nvarchar(255) NULL,
    LinkTgtTxn varchar(255) NULL,
    LinkTgtTxnNo nvarchar(255) NULL,
    LinkTgtTxnRevNo nvarchar(255) NULL,
    LinkType nvarchar(255) NULL
);
GO

CREATE TABLE F_VENDOR (
    dblVenLatestPLvl float NULL,
    dblVenStdQty float NULL,
    intCompanyID int NULL,
    strDefault nvarchar(255) NULL,
    strDeleted nvarchar(255) NULL,
    stritemcode nvarchar(255) NULL,
    strVenCode nvarchar(255) NULL,
    strVenCurrency nvarchar(255) NULL,
    strVenDesc nvarchar(255) NULL,
    strVenPurUom nvarchar(255) NULL
);
GO

CREATE TABLE fisales (
    amount float NULL,
    customerid int NULL,
    qty float NULL,
    sono nvarchar(255) NULL,
    totalamount float NULL
);
GO

CREATE TABLE In_txn_detail (
    dbBalQty float NULL,
    dbQty float NULL,
    intCompanyid int NULL,
    intRevTxnNo int NULL,
    strDesc nvarchar(255) NULL,
    stritemcode nvarchar(255) NULL,
    stritemuom nvarchar(255) NULL,
    strStatus nvarchar(255) NULL,
    strUOM nvarchar(255) NULL
);
GO

CREATE TABLE IN_TXN_DETAILREV_CASHSALES (
    dblCurrRatio float NULL,
    dblDiscount float NULL,
    dblItemPrice float NULL,
    dblLineTotal float NULL,
    dblLocalLineTotal float NULL,
    dblReserveCol1 float NULL,
    dblReserveCol2 float NULL,
    dbQty float NULL,
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    ItemType nvarchar(255) NULL,
    strDesc ntext NULL,
    strFromCurr nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strToCurr nvarchar(255) NULL,
    strUOM nvarchar(255) NULL,
    TaxAmount decimal(18,4) NULL,
    TaxScheme nvarchar(255) NULL
);
GO

CREATE TABLE IN_TXN_DETAILREV_SALESORDER (
    dblCurrRatio float NULL,
    dblDiscount float NULL,
    dblItemPrice float NULL,
    dblLineTotal float NULL,
    dblLocalLineTotal float NULL,
    dblQty float NULL,
    dblReserveCol1 float NULL,
    dblReserveCol2 float NULL,
    dbQty float NULL,
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strDesc nvarchar(255) NULL,
    strFromCurr nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strToCurr nvarchar(255) NULL,
    strUOM nvarchar(255) NULL,
    TaxAmount float NULL,
    TaxScheme float NULL
);
GO

CREATE TABLE IN_TXN_MASTER_CASHSALES (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    intTxnID int IDENTITY(1,1),
    strCreator nvarchar(255) NULL,
    strCusCode nvarchar(255) NULL,
    strCusName nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE IN_TXN_MASTERREV_ATTACHMENT (
    intAttachID int IDENTITY(1,1),
    intRevTxnNo int NULL,
    strItemCode nvarchar(255) NULL,
    strValue1 nvarchar(255) NULL,
    strValue2 nvarchar(255) NULL
);
GO

CREATE TABLE IN_TXN_MASTERREV_CASHSALES (
    bShipToSame bit NULL,
    cRatio float NULL,
    dblDeliveryCharges float NULL,
    dblLessDeposit float NULL,
    dblNetAmount float NULL,
    dblReserveCol11 float NULL,
    dblReserveCol12 float NULL,
    dblReserveCol13 float NULL,
    dblReserveCol14 float NULL,
    dblTaxTxnAmount float NULL,
    dtModDate datetime NULL,
    dtRequestDeliveryDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    intCompanyID int NULL,
    intPriceScheme int NULL,
    intRevTxnNo int NULL,
    intStatusID int NULL,
    intTaxScheme int NULL,
    intTxnID int IDENTITY(1,1),
    strCreator nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCusBillTo nvarchar(255) NULL,
    strCusCode nvarchar(255) NULL,
    strCusContact nvarchar(255) NULL,
    strCusFaxNo nvarchar(255) NULL,
    strCusName nvarchar(255) NULL,
    strCusTelNo nvarchar(255) NULL,
    strCustPONo nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
    strPayTerm nvarchar(255) NULL,
    strRemark nvarchar(255) NULL,
    strReserveCol1 nvarchar(255) NULL,
    strReserveCol15 nvarchar(255) NULL,
    strReserveCol2 nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strReserveCol6 nvarchar(255) NULL,
    strReserveCol7 nvarchar(255) NULL,
    strReserveCol8 nvarchar(255) NULL,
    strRevisionNo nvarchar(255) NULL,
    strRevTxnNo nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strShipTo nvarchar(255) NULL,
    strStatus nvarchar(255) NULL,
    strTaxTxnScheme nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE IN_TXN_SERIAL (
    dbActualQty float NULL,
    dbBalQty float NULL,
    dblRatio float NULL,
    dbOutQty float NULL,
    dbReserveQty float NULL,
    dtExpiryDate datetime NULL,
    dtProduceDate datetime NULL,
    intCompanyid int NULL,
    intRevTxnNo int NULL,
    intStockID int NULL,
    strBatchNo nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strLocationCode nvarchar(255) NULL,
    strLotNo nvarchar(255) NULL,
    strReleaseBy nvarchar(255) NULL,
    strSerialNo nvarchar(255) NULL,
    strStatus nvarchar(255) NULL,
    strStockItemCode nvarchar(255) NULL,
    strStockPack nvarchar(255) NULL,
    strStockUOM nvarchar(255) NULL,
    strUOM nvarchar(255) NULL
);
GO

CREATE TABLE IN_TXN_STOCK (
    dtExpiryDate datetime NULL,
    dtProduceDate datetime NULL,
    intStockID int NULL,
    strBatchNo nvarchar(255) NULL,
    strLotNo nvarchar(255) NULL
);
GO

CREATE TABLE Inventory_Category (
    IC_ID int NULL,
    Inventory varchar(255) NULL
);
GO

CREATE TABLE ItemCustomerBinLocAndPallet (
    bin_pallet varchar(255) NULL,
    company_id int NULL,
    Item_code nvarchar(255) NULL,
    uom nvarchar(255) NULL
);
GO

CREATE TABLE ItemPurchasePrice (
    itemCode nvarchar(255) NULL,
    itemPrice float NULL,
    version nvarchar(255) NULL
);
GO

-- The items as the quotation's line query reads them after an item pick
-- (clsSalesQuotation.GetSOQuoteItemInfobyItemCode): the ones clsItemMaster writes, in their unit;
-- no item screen keeps a purchase price, currency, vendor or sales tax scheme.
CREATE VIEW itemMaster AS
SELECT strItemCode AS itemCode, strItemDesc AS Description, strItemUOM AS PurchaseUOM,
    CAST(NULL AS float) AS defPurchasePrice, CAST(NULL AS nvarchar(255)) AS PurchaseCurrencyCode,
    CAST(NULL AS nvarchar(255)) AS vendorCode, CAST(NULL AS int) AS salesTaxscheme
FROM ITEM_MASTER_INFO;
GO

CREATE TABLE la01 (
    intCompanyID int NULL,
    la01ID int NULL,
    strTxnCode nvarchar(255) NULL
);
GO

CREATE TABLE la03M (
    Id int NULL,
    REvisionNo int NULL,
    Txnno nvarchar(255) NULL
);
GO

CREATE TABLE la03T (
    CompanyID int NULL,
    dblReserveCol11 float NULL,
    dblReserveCol12 float NULL,
    dblReserveCol13 float NULL,
    dblReserveCol14 float NULL,
    dtModDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    ID int NULL,
    intDepart int NULL,
    intGroup int NULL,
    intUserID int NULL,
    IsShipToSameAsBillTo bit NULL,
    MultipleCust nvarchar(255) NULL,
    strActive nvarchar(255) NULL,
    strBillTo nvarchar(255) NULL,
    strContact nvarchar(255) NULL,
    strCreator nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCustCode nvarchar(255) NULL,
    strCustPONo nvarchar(255) NULL,
    strFaxNo nvarchar(255) NULL,
    strLocation nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
    strPayTerm nvarchar(255) NULL,
    strPrefix nvarchar(255) NULL,
    strRemark nvarchar(255) NULL,
    strReserveCol1 nvarchar(255) NULL,
    strReserveCol15 nvarchar(255) NULL,
    strReserveCol2 nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strReserveCol6 nvarchar(255) NULL,
    strReserveCol7 nvarchar(255) NULL,
    strReserveCol8 nvarchar(255) NULL,
    strRevisionNo nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strShipTo nvarchar(255) NULL,
    strStatus nvarchar(255) NULL,
    strTelNo nvarchar(255) NULL,
    Txnno int NULL
);
GO

CREATE TABLE laMetaData (
    Code nvarchar(255) NULL,
    Id int NULL
);
GO

CREATE TABLE lareference (
    HActiveFlag int NULL,
    intCompanyID int NULL,
    strDescription nvarchar(255) NULL
);
GO

CREATE TABLE LineStockTx (
    Company_ID int NULL,
    Doc_No nvarchar(255) NULL,
    Line_BalQty float NULL,
    Line_BalValue float NULL,
    Line_ItemCode nvarchar(255) NULL,
    Line_SerialNo nvarchar(255) NULL,
    Line_StorageBin nvarchar(255) NULL,
    Line_VoidStatus int NULL
);
GO

CREATE TABLE mastercode (
    code nvarchar(255) NULL,
    Description nvarchar(255) NULL
);
GO

CREATE TABLE mastercountry (
    code nvarchar(255) NULL,
    id int NULL
);
GO

CREATE TABLE mastercustomerpostatus (
    id int NULL
);
GO

CREATE TABLE Mastermember (
    mem_id int NULL,
    Mem_Name nvarchar(255) NULL
);
GO

CREATE TABLE MCurrency (
    strCurrConvTxnNo nvarchar(255) NULL,
    strFromCurrCode nvarchar(255) NULL,
    strToCurrCode nvarchar(255) NULL
);
GO

CREATE TABLE P_ITEM (
    dblBalanceQty float NULL,
    dblItemPLvl1 float NULL,
    dblItemPLvl2 float NULL,
    dblItemPLvl3 float NULL,
    dblItemPLvl4 float NULL,
    dblItemPLvl5 float NULL,
    dblLastPurchaseCost float NULL,
    dblMaxOrdQty float NULL,
    dblMinOrdQty float NULL,
    dblMinReOrdQty float NULL,
    dblProfitMargin float NULL,
    dblReOrderQty float NULL,
    dblStandardCost float NULL,
    intCompanyID int NULL,
    strBinNo nvarchar(255) NULL,
    strClassificationCode nvarchar(255) NULL,
    strCountryOrigin nvarchar(255) NULL,
    strDefaultTaxCode nvarchar(255) NULL,
    strDeleted nvarchar(255) NULL,
    strItemClass nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strItemDesc nvarchar(255) NULL,
    strItemOtherDesc1 nvarchar(255) NULL,
    strItemOtherDesc2 nvarchar(255) NULL,
    strItemPurchaseUOM nvarchar(255) NULL,
    strItemSalesUOM nvarchar(255) NULL,
    strItemType nvarchar(255) NULL,
    strItemUOM nvarchar(255) NULL,
    strLocation nvarchar(255) NULL,
    strPurchaseLocation nvarchar(255) NULL,
    strSalesLocation nvarchar(255) NULL,
    strUOMScheme nvarchar(255) NULL
);
GO

CREATE TABLE P_SALESREP (
    intCompanyID int NULL,
    strSaleCode nvarchar(255) NULL
);
GO

CREATE TABLE PACK_LIST (
    CARTON_NO nvarchar(255) NULL,
    COMPANY_ID varchar(255) NULL,
    CONTACT_PERSON_ID int NULL,
    CREATE_DATE datetime NULL,
    CREATE_USER nvarchar(255) NULL,
    CUSTOMER_CODE nvarchar(255) NULL,
    DEL_LOC nvarchar(255) NULL,
    EXPECT_ARR_DATE datetime NULL,
    GROSS_WEIGHT float NULL,
    MOD_DATE datetime NULL,
    MOD_USER nvarchar(255) NULL,
    NET_WEIGHT float NULL,
    NOTE nvarchar(255) NULL,
    NOTE1 nvarchar(255) NULL,
    NOTE2 nvarchar(255) NULL,
    NOTE3 nvarchar(255) NULL,
    PACK_LIST_ID int NULL,
    PACK_LIST_NO nvarchar(255) NULL,
    REMARK nvarchar(255) NULL,
    SALES_PERSON_ID int NULL,
    SALES_USR_ID varchar(255) NULL,
    SALESMAN_ID int NULL,
    SHIP_DATE datetime NULL,
    SHIP_NO nvarchar(255) NULL,
    SHIP_NOTE nvarchar(255) NULL,
    SO_NO nvarchar(255) NULL,
    STATUS varchar(255) NULL,
    STORE_ID int NULL,
    TO_ADDR_ID int NULL,
    TO_CUSTOMER_ID int NULL,
    TOT_CARTON nvarchar(255) NULL,
    TXN_DATE datetime NULL,
    WEIGHT_UNIT float NULL
);
GO

CREATE TABLE product_packing_detail (
    alias_name nvarchar(255) NULL
);
GO

CREATE TABLE PurchaseOrderDetail (
    DocKey nvarchar(255) NULL,
    ItemCode nvarchar(255) NULL,
    Qty float NULL,
    TxnBaseCurrAmt float NULL,
    Unitprice float NULL
);
GO

CREATE TABLE Quote (
    POStatusID int NULL,
    Quote_no nvarchar(255) NULL
);
GO

CREATE TABLE Revision (
    RevisionId int NULL
);
GO

-- The tax codes as the cash sale's line reads name a line's tax scheme (clsNewCashSalesOrder.vb:959/983):
-- the tax schemes the tax scheme screen writes.
CREATE VIEW S_TAX AS
SELECT DISTINCT strTaxCode FROM TaxScheme;
GO

CREATE TABLE S_TXN_STATUS (
    intStatusID int NULL,
    strStatus nvarchar(255) NULL
);
GO

CREATE TABLE SaleOrderMasterTable (
    APStatus nvarchar(255) NULL,
    RevTxnNo int NULL,
    Status varchar(255) NULL
);
GO

CREATE TABLE Sales_Delivery_Order_Revision_Info (
    Sales_Delivery_Order_Revision_RefNo nvarchar(255) NULL,
    SO_Number nvarchar(255) NULL
);
GO

CREATE TABLE Sales_Delivery_Order_Revision_Rel_Detail (
    _Revision_Rel_Detail nvarchar(255) NULL,
    Company_ID int NULL,
    Deliver_Qty float NULL,
    Free_Item int NULL,
    Invoice_Qty float NULL,
    Is_Cancelled bit NULL,
    Is_Edited bit NULL,
    Item_Code nvarchar(255) NULL,
    Line_Item_No nvarchar(255) NULL,
    Qty float NULL,
    Sales_Delivery_Order_Revision_RefNo nvarchar(255) NULL
);
GO

CREATE TABLE Sales_Picking_Revision_Info (
    Branch_ID int NULL,
    Company_ID int NULL,
    Document_Date datetime NULL,
    Sales_Picking_RefNo nvarchar(255) NULL,
    Sales_Picking_Revision_RefNo nvarchar(255) NULL
);
GO

CREATE TABLE Sales_Picking_Revision_Rel_Detail (
    Branch_ID int NULL,
    Company_ID int NULL,
    Customer_Code nvarchar(255) NULL,
    Deliver_Qty float NULL,
    Is_Cancelled bit NULL,
    Is_Edited bit NULL,
    Item_Code nvarchar(255) NULL,
    Line_Item_No nvarchar(255) NULL,
    Pack nvarchar(255) NULL,
    Qty float NULL,
    Sales_Delivery_Order_Revision_RefNo nvarchar(255) NULL,
    Sales_Picking_Revision_RefNo nvarchar(255) NULL,
    SO_Line_Item_No nvarchar(255) NULL
);
GO

CREATE TABLE SalesOrderMaster (
    CompanyID int NULL,
    GroupInvoiceNo nvarchar(255) NULL,
    LocationID int NULL,
    LogisticInvNo nvarchar(255) NULL,
    RevisionTransactionNo nvarchar(255) NULL,
    SoNo nvarchar(255) NULL,
    TxnNo int NULL
);
GO

CREATE TABLE SalesOrderMaster_Rev (
    bShipToSame bit NULL,
    cRatio float NULL,
    dblDeliveryCharges float NULL,
    dblLessDeposit float NULL,
    dblNetAmount float NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    dtModDate datetime NULL,
    dtRequestDeliveryDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    intChild int NULL,
    intCompanyID int NULL,
    intParent int NULL,
    intPriceScheme int NULL,
    intTaxScheme int NULL,
    intTxnNo int NULL,
    strBillTo nvarchar(255) NULL,
    strContact nvarchar(255) NULL,
    strCreator nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCustCode nvarchar(255) NULL,
    strCustName nvarchar(255) NULL,
    strCustPoNo nvarchar(255) NULL,
    strFaxNo nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
    strPayTerm nvarchar(255) NULL,
    strRemark nvarchar(255) NULL,
    strReserveCol1 nvarchar(255) NULL,
    strReserveCol15 nvarchar(255) NULL,
    strReserveCol2 nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strReserveCol6 nvarchar(255) NULL,
    strReserveCol7 nvarchar(255) NULL,
    strReserveCol8 nvarchar(255) NULL,
    strRevisionNo nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strShipTo nvarchar(255) NULL,
    strStatus nvarchar(255) NULL,
    strTelNo nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL,
    TaxTxnAmount decimal(18,4) NULL
);
GO

CREATE TABLE SalesOrderNo_TO_GroupDocNo (
    Doc_KeyValue varchar(255) NULL,
    Doc_No nvarchar(255) NULL
);
GO

CREATE TABLE SalesOrderRevision (
    company_id int NULL,
    is_current_revision bit NULL,
    order_no nvarchar(255) NULL,
    parent_revision_id int NULL,
    sales_order_revision_id int NULL,
    tax_registered_id int NULL
);
GO

CREATE TABLE SalesOrderRevRelTable (
    Confirm int NULL,
    RevisionNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesPicking (
    DocKey nvarchar(255) NULL,
    SONo nvarchar(255) NULL
);
GO

CREATE TABLE SalesPickingDetail (
    Disc float NULL,
    DocKey int NULL,
    ItemCode nvarchar(255) NULL,
    ItemKey nvarchar(255) NULL,
    LineItemTxnID int NULL,
    Price float NULL,
    Qty float NULL,
    SeqNo nvarchar(255) NULL,
    TaxAmt float NULL,
    TaxCode float NULL,
    TaxPerc float NULL,
    UOM nvarchar(255) NULL
);
GO

CREATE TABLE SalesPickingRevRelDetail (
    dActualQty float NULL,
    dBalPickQty float NULL,
    dReserveQty float NULL,
    iCompanyID int NULL,
    iIDX int NULL,
    iRevTxnNo int NULL,
    XRevisionNo int NULL
);
GO

CREATE TABLE SalesRevRelDetail (
    cSerialNo nvarchar(255) NULL,
    dDeliveryPickqty float NULL,
    iCompanyID int NULL,
    iRevTxnNo int NULL
);
GO

CREATE TABLE SalesShippingDetail (
    DocKey nvarchar(255) NULL,
    ItemKey nvarchar(255) NULL,
    JobStatus nvarchar(255) NULL,
    Qty float NULL
);
GO

CREATE TABLE sdsalesinvoiceitem (
    amount float NULL,
    qty float NULL,
    SalesOrderID int NULL,
    totalamount float NULL
);
GO

CREATE TABLE sdsalesorder (
    C_FINISHED float NULL,
    CompanyId int NULL,
    customerid int NULL,
    id int NULL,
    Remark nvarchar(255) NULL,
    sono nvarchar(255) NULL,
    TxnDate datetime NULL
);
GO

CREATE TABLE ServiceProvider (
    Id int NULL,
    ServiceProviderCode nvarchar(255) NULL
);
GO

CREATE TABLE SO_SalesArrivalDetails (
    SalesArrival float NULL,
    SalesArrivalCost float NULL,
    SalesArrivalqty float NULL,
    So_ID int NULL
);
GO

CREATE TABLE Sorder (
    strSoNum nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SOrder_Tran_aue (
    intRevTxnNo int NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SOrder_Tran_Rev_aue (
    intRevTxnNo int NULL
);
GO

CREATE TABLE SQuote_Tran_aue (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strSalesrepTxnNo int NOT NULL DEFAULT 0,
    strSoNum nvarchar(255) NULL,
    strSOTxnNo nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SQuote_Tran_Rev_aue (
    bShipToSame bit NULL,
    bStopped bit NULL,
    bSummit bit NULL,
    cRatio float NULL,
    datModDate datetime NULL,
    dblDeliveryCharges float NULL,
    dblLessDeposit float NULL,
    dblNetAmount float NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    dt_expirydate datetime NULL,
    dtRequestDeliveryDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    intCompanyID int NULL,
    intPriceScheme int NULL,
    intRevTxnNo int NULL,
    intTaxScheme int NULL,
    strBillTo nvarchar(255) NULL,
    strContact nvarchar(255) NULL,
    strCreator nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCustCode nvarchar(255) NULL,
    strCustName nvarchar(255) NULL,
    strFaxNo nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
    strPayTerm nvarchar(255) NULL,
    strPriceTaxType nvarchar(255) NULL,
    strRemark nvarchar(255) NULL,
    strReserveCol1 nvarchar(255) NULL,
    strReserveCol15 nvarchar(255) NULL,
    strReserveCol2 nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strReserveCol6 nvarchar(255) NULL,
    strReserveCol7 nvarchar(255) NULL,
    strReserveCol8 nvarchar(255) NULL,
    strRevisionNo nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strShipTo nvarchar(255) NULL,
    strStatus nvarchar(255) NULL,
    strTelNo nvarchar(255) NULL,
    TxnTaxAmount decimal(18,4) NULL
);
GO

-- The quotation's open check (clsSalesQuotation.IsSalesQuoteStillOpen) reads its revisions under
-- this name; a revision stays open until the day after its expiry date.
CREATE VIEW GRN_tran_rev_aue AS SELECT * FROM SQuote_Tran_Rev_aue;
GO

CREATE FUNCTION dbo.IsSalesQuoteStillOpen (@RevTxnNo int)
RETURNS int
AS
BEGIN
    IF EXISTS (SELECT 1 FROM SQuote_Tran_Rev_aue WHERE intRevTxnNo = @RevTxnNo
               AND (dt_expirydate IS NULL OR dt_expirydate >= CONVERT(date, GETDATE()))) RETURN 1
    RETURN 0
END
GO

CREATE TABLE SQuote_Tran_Rev_Rel_MItemDetail_aue (
    autokey nvarchar(255) NULL,
    dblCurrRatio float NULL,
    dblDiscount float NULL,
    dblItemPrice float NULL,
    dblLineTotal float NULL,
    dblLocalLineTotal float NULL,
    dblQty float NULL,
    dblReserveCol1 float NULL,
    dblReserveCol2 float NULL,
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strFromCurr nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strRemark ntext NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strToCurr nvarchar(255) NULL,
    strUOM nvarchar(255) NULL,
    TaxAmount decimal(18,4) NULL,
    TaxCodeAutokey nvarchar(255) NULL
);
GO

CREATE TABLE StockBalance (
    Company_ID int NULL,
    QtyOnHand float NULL,
    RRReservedQty float NULL,
    Serial_No nvarchar(255) NULL
);
GO

CREATE TABLE Store_Item (
    IC_ID int NULL,
    Item_Code nvarchar(255) NULL
);
GO

CREATE TABLE sysuser (
    DisplayName nvarchar(255) NULL,
    id int NULL
);
GO

CREATE TABLE TaxCode (
    Code nvarchar(255) NULL,
    intCompanyID int NULL,
    PurchaseCurrencyCode nvarchar(255) NULL,
    PurchaseUOM nvarchar(255) NULL,
    Rate varchar(255) NULL,
    TaxCodeAutokey float NULL
);
GO

CREATE TABLE tbl_Transaction_Master (
    fld_companyid int NULL,
    fld_RevTxnNo int NULL,
    fld_txnno nvarchar(255) NULL
);
GO

CREATE TABLE tblCustomerType (
    customertypeid int NULL,
    customertypename nvarchar(255) NULL
);
GO

CREATE TABLE tblDeliveryOrder (
    company_id int NULL,
    delivery_order_id int NULL,
    dono nvarchar(255) NULL,
    isInactive bit NULL,
    order_id int NULL,
    prefix_dono nvarchar(255) NULL,
    so_id int NULL,
    status varchar(255) NULL,
    TxnDate datetime NULL,
    useridcreate nvarchar(255) NULL,
    useridmod nvarchar(255) NULL
);
GO

CREATE TABLE tblDeliveryOrderDTL (
    delivery_order_id int NULL
);
GO

CREATE TABLE tblDOTxnAging (
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tblDOTxnAlc (
    DOSONo nvarchar(255) NULL,
    SONO nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tblDOTxnDetail (
    SOTxnNo nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tblDOTxnMaster (
    Posted int NULL,
    RevisionNo int NULL,
    TxnNo nvarchar(255) NULL,
    VoidStatus int NULL
);
GO

CREATE TABLE tblemployee (
    useridaddress nvarchar(255) NULL
);
GO

CREATE TABLE tblPickingRevRelDetail (
    bReserveCol10 bit NULL,
    bReserveCol9 bit NULL,
    dbActualQty float NULL,
    dbReserveQty float NULL,
    dbTotalPickQty float NULL,
    dlbQty float NULL,
    dtExpiryDate datetime NULL,
    dtProduceDate datetime NULL,
    dtReserveCol7 datetime NULL,
    dtReserveCol8 datetime NULL,
    intCompanyID int NULL,
    intIDX int NULL,
    intRevTxnNo int NULL,
    intStockID int NULL,
    ItemType nvarchar(255) NULL,
    MoreDesc ntext NULL,
    Ratio float NULL,
    strBatchNo nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strItemDesc nvarchar(255) NULL,
    strLctCode nvarchar(255) NULL,
    strLotNo nvarchar(255) NULL,
    strReleaseBy nvarchar(255) NULL,
    strReserveCol1 nvarchar(255) NULL,
    strReserveCol2 nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strReserveCol6 nvarchar(255) NULL,
    strSerialNo nvarchar(255) NULL,
    strSONO nvarchar(255) NULL,
    strStockItemCode nvarchar(255) NULL,
    strStockPack nvarchar(255) NULL,
    strStockUOM nvarchar(255) NULL,
    strUOM nvarchar(255) NULL,
    strWoNo nvarchar(255) NULL
);
GO

CREATE TABLE tblproduct (
    product_id int NULL,
    uom nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesInvoice (
    company_id int NULL,
    InvoiceNo nvarchar(255) NULL,
    isInactive bit NULL,
    order_id int NULL,
    prefix_InvoiceNo nvarchar(255) NULL,
    sales_invoice_id int NULL,
    so_id int NULL,
    status varchar(255) NULL,
    TxnDate datetime NULL,
    useridcreate nvarchar(255) NULL,
    useridmod nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesInvoiceDTL (
    product_id int NULL,
    quantity float NULL,
    QuantityInWH float NULL,
    sales_invoice_id int NULL
);
GO

CREATE TABLE tblSalesOrder (
    company_id int NULL,
    customerid int NULL,
    order_id int NULL,
    prefix_doc_no nvarchar(255) NULL,
    so_id int NULL
);
GO

CREATE TABLE tblSalesOrderDTL (
    so_id int NULL
);
GO

CREATE TABLE tblSalesPicking (
    company_id int NULL,
    isinactive int NULL,
    prefix_doc_no nvarchar(255) NULL,
    sales_picking_id int NULL,
    so_id int NULL,
    status varchar(255) NULL,
    TxnDate datetime NULL,
    useridcreate nvarchar(255) NULL,
    useridmod nvarchar(255) NULL,
    voucher_id int NULL
);
GO

CREATE TABLE tblSalesRelations (
    intCompanyID int NULL,
    intFromRevNo int NULL,
    intToRevNo int NULL,
    strFromTxnNo nvarchar(255) NULL,
    strFromType nvarchar(255) NULL,
    strRelUsrID nvarchar(255) NULL,
    strSONo nvarchar(255) NULL,
    strToTxnNo nvarchar(255) NULL,
    strToType nvarchar(255) NULL
);
GO

CREATE TABLE tblSOTxn (
    DOTxnNo nvarchar(255) NULL,
    SOTxnNo nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tblSOTxnDetail (
    SOTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tblSOTxnMaster (
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tblTxnFiles (
    AttachedFileName nvarchar(255) NULL,
    CreationDate datetime NULL,
    FileContent nvarchar(255) NULL,
    RevisionNo nvarchar(255) NULL,
    TxnNo int NULL
);
GO

CREATE TABLE tblUnitMeasure (
    uom nvarchar(255) NULL
);
GO

CREATE TABLE tmp_tblSalesPickingDTL_autopicked_alloc (
    userid varchar(255) NULL
);
GO

CREATE TABLE tmp_tblSalesPickingDTL_autopicking_alloc (
    userid varchar(255) NULL
);
GO

CREATE TABLE tmp_tblSupplyDTL_autopicking_return (
    _userid varchar(255) NULL
);
GO

CREATE TABLE tmpxSalesPicking_TaxDetail (
    Code nvarchar(255) NULL,
    IncAmt float NULL,
    RateID int NULL,
    TAutoNumber int IDENTITY(1,1),
    TaxAmt float NULL,
    TaxCode float NULL
);
GO

CREATE TABLE TxnAttachment (
    autokey nvarchar(255) NULL,
    CreatedBy int NULL,
    CreatedOn datetime NULL,
    FileName nvarchar(255) NULL,
    filepath nvarchar(255) NULL,
    ModifiedBy nvarchar(255) NULL,
    SysFileID int NULL,
    Table_autokey bigint NULL,
    TxnNoKey nvarchar(255) NULL,
    UploadDateTime datetime NULL
);
GO

CREATE TABLE Txnmaster (
    Add01 nvarchar(255) NULL,
    Add02 nvarchar(255) NULL,
    Add03 nvarchar(255) NULL,
    Add04 nvarchar(255) NULL,
    BaseDeposit nvarchar(255) NULL,
    CompName nvarchar(255) NULL,
    CreatedTimeStamp nvarchar(255) NULL,
    creditlimit nvarchar(255) NULL,
    Creditterms nvarchar(255) NULL,
    CurrencyCode nvarchar(255) NULL,
    CurrencyRate float NULL,
    CustKey nvarchar(255) NULL,
    CustomerALias nvarchar(255) NULL,
    Docdate datetime NULL,
    DocNo nvarchar(255) NULL,
    doctype nvarchar(255) NULL,
    InvAddr01 nvarchar(255) NULL,
    InvAddr02 nvarchar(255) NULL,
    InvAddr03 nvarchar(255) NULL,
    InvAddr04 nvarchar(255) NULL,
    IsPurVoid bit NULL,
    LastEditDate datetime NULL,
    LastEditTimeStamp nvarchar(255) NULL,
    NetTotal float NULL,
    PriceCategory float NULL,
    recweburl nvarchar(255) NULL,
    RoundAdj nvarchar(255) NULL,
    SalesMAn nvarchar(255) NULL,
    SalesQuoteAdd01 nvarchar(255) NULL,
    SalesQuoteAdd02 nvarchar(255) NULL,
    SalesQuoteAdd03 nvarchar(255) NULL,
    SalesQuoteAdd04 nvarchar(255) NULL,
    Salesquotecharges nvarchar(255) NULL,
    SalesQuoteCompName nvarchar(255) NULL,
    SalesQuoteCreatedTimeStamp nvarchar(255) NULL,
    SalesQuoteCreditLimit nvarchar(255) NULL,
    SalesQuoteCreditterms nvarchar(255) NULL,
    SalesQuoteCurrencyCode nvarchar(255) NULL,
    SalesQuoteCurrencyRate float NULL,
    SalesQuoteCustomerID int NULL,
    SalesQuoteDeposit nvarchar(255) NULL,
    SalesQuoteDocDate datetime NULL,
    SalesQuoteDocNo nvarchar(255) NULL,
    SalesQuoteInvAddr01 nvarchar(255) NULL,
    SalesQuoteInvAddr02 nvarchar(255) NULL,
    SalesQuoteInvAddr03 nvarchar(255) NULL,
    SalesQuoteInvAddr04 nvarchar(255) NULL,
    SalesQuoteIsVoid int NULL,
    SalesQuoteLastEditDate datetime NULL,
    SalesQuoteLastEditTimeStamp nvarchar(255) NULL,
    SalesQuoteNetTotal float NULL,
    SalesQuotePriceCategory float NULL,
    SalesQuoteRecWebUrl nvarchar(255) NULL,
    SalesQuoteRoundAdj nvarchar(255) NULL,
    SalesQuoteSalesMan nvarchar(255) NULL,
    SalesQuoteShpAddr01 nvarchar(255) NULL,
    SalesQuoteShpAddr02 nvarchar(255) NULL,
    SalesQuoteShpAddr03 nvarchar(255) NULL,
    SalesQuoteShpAddr04 nvarchar(255) NULL,
    SalesQuoteSORef nvarchar(255) NULL,
    SalesQuoteSubTotal float NULL,
    SalesQuoteTaxableAmt float NULL,
    SalesQuoteTaxAmt float NULL,
    SalesQuoteTelNo nvarchar(255) NULL,
    SalesQuoteTotalAmt float NULL,
    SalesquoteTotalAmtInclTax float NULL,
    SalesQuoteTxnDiscAmt float NULL,
    SalesQuoteTxnDiscPer float NULL,
    SalesQuoteTxnNo nvarchar(255) NULL,
    SalesQuoteTxnStatus nvarchar(255) NULL,
    SalesQuoteWebRefNo nvarchar(255) NULL,
    ShpAddr01 nvarchar(255) NULL,
    ShpAddr02 nvarchar(255) NULL,
    ShpAddr03 nvarchar(255) NULL,
    ShpAddr04 nvarchar(255) NULL,
    SORef nvarchar(255) NULL,
    SubTotal float NULL,
    TaxableAmt float NULL,
    TaxAmt float NULL,
    TelNo nvarchar(255) NULL,
    TotalAmt float NULL,
    totalamtincltax float NULL,
    TotalCharges float NULL,
    TxnDiscAmt float NULL,
    TxnDiscPer float NULL,
    TxnNo int NULL,
    TxnStatus nvarchar(255) NULL,
    TxnType nvarchar(255) NULL,
    webrefno nvarchar(255) NULL,
    WSKey nvarchar(255) NULL
);
GO

CREATE TABLE TxnTable (
    Fail nvarchar(255) NULL
);
GO

CREATE TABLE VendorItemOthersCharges (
    campaign nvarchar(255) NULL,
    CustomerCode nvarchar(255) NULL,
    deal nvarchar(255) NULL,
    disc float NULL,
    intCompanyID int NULL,
    itemcode nvarchar(255) NULL,
    promotion nvarchar(255) NULL,
    rebate nvarchar(255) NULL,
    taxscheme float NULL,
    trade nvarchar(255) NULL,
    uom nvarchar(255) NULL,
    vendorcode nvarchar(255) NULL
);
GO

CREATE TABLE VendorItemPriceDiscount (
    intCompanyID int NULL,
    itemcode nvarchar(255) NULL,
    vendorcode nvarchar(255) NULL,
    disc float NULL,
    campaign float NULL,
    trade float NULL,
    promotion float NULL,
    rebate float NULL,
    deal float NULL
);
GO

CREATE TABLE vew_Stock (
    intCompanyID int NULL,
    intStockID int NULL,
    strSerialNo nvarchar(255) NULL
);
GO

CREATE TABLE vw_PrintingDesc (
    chinese_description nvarchar(255) NULL,
    customer_code nvarchar(255) NULL,
    item_code nvarchar(255) NULL
);
GO

CREATE TABLE vw_product_packing_detail (
    alias_name nvarchar(255) NULL,
    alias_name_purchase nvarchar(255) NULL,
    conversion_multiplier_stock nvarchar(255) NULL,
    cost float NULL,
    gst_tax_id int NULL,
    item_id int NULL,
    price_gst_excluded float NULL,
    uom nvarchar(255) NULL
);
GO

CREATE TABLE vw_SalesConfiguration (
    company_id int NULL,
    gst_tax_id int NULL,
    item_id int NULL
);
GO

CREATE TABLE WorkStation (
    WSKey nvarchar(255) NULL
);
GO

CREATE TABLE xtSalesPickingDetail (
    TBatchNumber nvarchar(255) NULL,
    TDeliveryNo nvarchar(255) NULL,
    TDescription nvarchar(255) NULL,
    TDisAmt float NULL,
    TDisPercent float NULL,
    TDoQty float NULL,
    TExpDate datetime NULL,
    TItemCode nvarchar(255) NULL,
    TProject nvarchar(255) NULL,
    TQty float NULL,
    TRemark1 nvarchar(255) NULL,
    TRemark4 nvarchar(255) NULL,
    TRemark5 nvarchar(255) NULL,
    TShortQty float NULL,
    TSONo nvarchar(255) NULL,
    TTaxCode float NULL,
    TToLocation nvarchar(255) NULL,
    TTotalAmt float NULL,
    TTxnSequence nvarchar(255) NULL,
    TUnitCost float NULL,
    TUnitMeasure nvarchar(255) NULL,
    TUOMDoQty float NULL,
    TUOMQty float NULL,
    TUOMShortQty float NULL,
    UOMDoQty float NULL,
    UOMQty float NULL,
    UOMShortQty float NULL
);
GO

CREATE TABLE SalesOrder (
    CompanyID int NULL,
    TxnNo nvarchar(255) NULL,
    RevTxnNo int NULL,
    Id int NULL,
    TxnDate datetime NULL,
    Status nvarchar(255) NULL,
    Remark nvarchar(255) NULL,
    ModifiedBy nvarchar(255) NULL,
    CancelledBy nvarchar(255) NULL,
    TransferTo nvarchar(255) NULL,
    TransferFrom nvarchar(255) NULL,
    FromLocation nvarchar(255) NULL,
    ToLocation nvarchar(255) NULL,
    PrintCount int NULL,
    PrintBy nvarchar(255) NULL,
    PrintDate datetime NULL,
    LastModified datetime NULL,
    SONo nvarchar(255) NULL
);
GO

CREATE TABLE SalesOrderDetail (
    RevTxnNo int NULL,
    [LineNo] int NULL,
    CompanyID int NULL,
    DocKey int NULL,
    ItemCode nvarchar(255) NULL,
    ItemKey int NULL,
    LineItemTxnID int NULL,
    Qty float NULL,
    SerialNo nvarchar(255) NULL,
    ShipTo nvarchar(255) NULL,
    SoNo nvarchar(255) NULL,
    Status nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO
