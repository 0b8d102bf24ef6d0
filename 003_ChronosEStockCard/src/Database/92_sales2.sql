-- Sales, part 2: packing list, shipping list, delivery order, sales invoice (and its payments),
-- sales return and receive payment. The tables each business class (clsNewSalesPack,
-- clsNewSalesShip, clsNewSalesDeliveryOrder, clsNewSalesInvoice, clsNewSalesInvoicePayment,
-- clsNewSalesReturn, clsNewSalesReceivePayment) reads and writes, with the columns its SQL names,
-- in their plainest form.
-- The packing list's joins name its tables by alias (DOP the packing list, DOR its revisions, SO the
-- sales order, Debtor the customer) and its saves name the same constants as tables, so the
-- tables carry those names; Sales_SalesPacking, which one check reads, is a view of DOP.
-- Its searches and the shipping list's conversion read a list's revision and company as DOP.Rev_No,
-- DOR.ToRev_No/To_Rev_No and DOR.Company_ID: the ones its save writes (From_Rev_No, Rev_No, CompanyID).
-- Its searches filter the customer name, creator, modifier and sales rep as DOR.Cust_Name, CreatorUserID,
-- ModifyUserID and Sales_Rep: the ones its save writes (CustNameFld, TxnCreator, ModUserFld, SalesRepFld).

CREATE TABLE DOP (
    DO_No nvarchar(255) NULL,
    Company_ID int NULL,
    From_Rev_No int NULL,
    DeletedBy nvarchar(255) NULL,
    DeletedTime datetime NULL,
    SO_No nvarchar(255) NULL,
    Rev_No AS (From_Rev_No),
    Cust_Code nvarchar(255) NULL,
    CurrencyCode nvarchar(255) NULL,
    ShipToCode nvarchar(255) NULL,
    Priority nvarchar(255) NULL,
    PackBy nvarchar(255) NULL,
    ShipToSame bit NULL,
    DetailRemark nvarchar(255) NULL,
    HasAttachment bit NULL,
    Remark nvarchar(255) NULL,
    unit_price float NULL,
    Item_Code nvarchar(255) NULL,
    Item_Desc nvarchar(255) NULL,
    Location nvarchar(255) NULL,
    Batch_No nvarchar(255) NULL,
    Qty float NULL,
    UOM nvarchar(255) NULL,
    sales_uom nvarchar(255) NULL,
    pur_uom nvarchar(255) NULL,
    exchange_rate float NULL
);
GO

CREATE TABLE DOR (
    Rev_No int NULL,
    DO_No nvarchar(255) NULL,
    Revision_No nvarchar(255) NULL,
    CompanyID int NULL,
    Company_ID AS (CompanyID),
    [Status] AS (StatusFld),
    StatusFld nvarchar(255) NULL,
    Txn_Date datetime NULL,
    TxnCreator nvarchar(255) NULL,
    ModUserFld nvarchar(255) NULL,
    ModDateFld datetime NULL,
    MultiCustFld bit NULL,
    BillToFld nvarchar(255) NULL,
    ContactFld nvarchar(255) NULL,
    FaxNoFld nvarchar(255) NULL,
    TelNoFld nvarchar(255) NULL,
    CustPOFld nvarchar(255) NULL,
    CustPONoFld nvarchar(255) NULL,
    PayTermFld nvarchar(255) NULL,
    SalesRepFld nvarchar(255) NULL,
    CurrencyFld nvarchar(255) NULL,
    ShipToFld nvarchar(255) NULL,
    CustCodeFld nvarchar(255) NULL,
    CustNameFld nvarchar(255) NULL,
    ShipToSameFld bit NULL,
    Reservefld1 nvarchar(255) NULL,
    Reservefld2 nvarchar(255) NULL,
    Reservefld3 nvarchar(255) NULL,
    Reservefld4 nvarchar(255) NULL,
    Reservefld5 nvarchar(255) NULL,
    Reservefld6 nvarchar(255) NULL,
    Reservefld7 nvarchar(255) NULL,
    Reservefld8 nvarchar(255) NULL,
    Reservefld9 datetime NULL,
    Reservefld10 datetime NULL,
    Reservefld11 float NULL,
    Reservefld12 float NULL,
    Reservefld13 float NULL,
    Reservefld14 float NULL,
    Reservefld15 nvarchar(255) NULL,
    RemarkFld nvarchar(255) NULL,
    VoidDateFld datetime NULL,
    ToRev_No AS (Rev_No),
    To_Rev_No AS (Rev_No),
    SO_NO nvarchar(255) NULL,
    Pack_No nvarchar(255) NULL,
    Item_Code nvarchar(255) NULL,
    Qty float NULL,
    Cust_Name AS (CustNameFld),
    CreatorUserID AS (TxnCreator),
    ModifyUserID AS (ModUserFld),
    Sales_Rep AS (SalesRepFld),
    Ref_No nvarchar(255) NULL,
    FromTxnNo nvarchar(255) NULL,
    FromRevNo int NULL
);
GO

CREATE TABLE SO (
    SO_NO nvarchar(255) NULL,
    Rev_No int NULL,
    [Status] nvarchar(255) NULL,
    PackingStatus nvarchar(255) NULL,
    PackNo nvarchar(255) NULL
);
GO

CREATE TABLE Sales_SalesPackingDetail (
    DOId int NULL,
    Rev_No int NULL,
    DO_No nvarchar(255) NULL,
    PackRefNo nvarchar(255) NULL,
    PackRefTypeID int NULL,
    Item_Code nvarchar(255) NULL,
    UOM nvarchar(255) NULL,
    MoreDesc ntext NULL,
    Qty float NULL,
    Reservefld1 float NULL,
    Reservefld2 float NULL,
    Reservefld3 nvarchar(255) NULL,
    Reservefld4 nvarchar(255) NULL,
    Reservefld5 nvarchar(255) NULL,
    Company_ID int NULL,
    PackNo nvarchar(255) NULL,
    Dimension nvarchar(255) NULL,
    Weight nvarchar(255) NULL,
    Pick_No nvarchar(255) NULL,
    Pick_Rev_No int NULL,
    SO_No nvarchar(255) NULL
);
GO

CREATE TABLE Sales_SalesPackingAttachment (
    AttachID bigint NULL,
    PackRevTxnNo int NULL,
    DeletedBy nvarchar(255) NULL,
    DeletedTime datetime NULL,
    AttachFlag nvarchar(255) NULL,
    AttachFileName nvarchar(255) NULL
);
GO

CREATE TABLE SalesRep (
    autokey int IDENTITY(1,1) PRIMARY KEY,
    Val nvarchar(255) NULL,
    Company_ID int NULL,
    CompanyID int NULL,
    SalesRep nvarchar(255) NULL,
    strCode nvarchar(255) NULL,
    intCurrencyID int NULL,
    strName nvarchar(255) NULL,
    datAddedDate datetime NULL,
    strAddUser nvarchar(255) NULL,
    strPhoneNo nvarchar(255) NULL,
    intCompanyID int NULL
);
GO

CREATE TABLE Sales_SalesRelations (
    SO_No nvarchar(255) NULL,
    FromTxnNo nvarchar(255) NULL,
    FromRevNo int NULL,
    FromType nvarchar(255) NULL,
    ToTxnNo nvarchar(255) NULL,
    ToRevNo int NULL,
    ToType nvarchar(255) NULL,
    CreatorID nvarchar(255) NULL,
    CompanyID int NULL
);
GO

CREATE TABLE T0100_SO_RELATION (
    strSONo nvarchar(255) NULL,
    strFromTxnNo nvarchar(255) NULL,
    intFromRevNo int NULL,
    strFromType nvarchar(255) NULL,
    strToTxnNo nvarchar(255) NULL,
    intToRevNo int NULL,
    strToType nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
    intCompanyID int NULL
);
GO

CREATE TABLE SalesReturn_SLRRRD (
    intIdx int NULL,
    intRevTxnNo int NULL,
    strTxnNo nvarchar(255) NULL,
    strTxnType nvarchar(255) NULL,
    DeliveredDate datetime NULL,
    SerialNo nvarchar(255) NULL,
    DeliveredQty float NULL,
    ReturnedQty float NULL,
    UOM nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strItemDesc nvarchar(255) NULL,
    [Action] nvarchar(255) NULL,
    Reason nvarchar(255) NULL,
    strLctCode nvarchar(255) NULL,
    strReserveCol1 nvarchar(255) NULL,
    strReserveCol2 nvarchar(255) NULL,
    strReserveCol3 nvarchar(255) NULL,
    strReserveCol4 nvarchar(255) NULL,
    strReserveCol5 nvarchar(255) NULL,
    strReserveCol6 nvarchar(255) NULL,
    dtReserveCol7 datetime NULL,
    dtReserveCol8 datetime NULL,
    bReserveCol9 bit NULL,
    bReserveCol10 bit NULL,
    dblCoverCaseQty float NULL,
    strCoverCaseUOM nvarchar(255) NULL,
    strBatchNumber nvarchar(255) NULL,
    BatchNo nvarchar(255) NULL,
    LotNo nvarchar(255) NULL,
    Packing nvarchar(255) NULL,
    ProdStage nvarchar(255) NULL,
    WoNo nvarchar(255) NULL,
    intCompanyID int NULL,
    ItemType nvarchar(255) NULL,
    StoredItemCode nvarchar(255) NULL,
    StoredItemUOM nvarchar(255) NULL,
    Sono nvarchar(255) NULL,
    SotxnNo int NULL,
    GenSerialNo nvarchar(255) NULL,
    StoreQty float NULL,
    MoreDesc ntext NULL,
    ExpiryDate datetime NULL,
    ProduceDate datetime NULL
);
GO

CREATE TABLE SalesReturn_CONVERT_TO (
    strSONO nvarchar(255) NULL,
    FromTxnNo nvarchar(255) NULL,
    FromRevNo int NULL,
    FromCode nvarchar(255) NULL,
    ToTxnNo nvarchar(255) NULL,
    ToRevNo int NULL,
    ToCode nvarchar(255) NULL,
    CreatedBy nvarchar(255) NULL,
    intCompanyID int NULL
);
GO

CREATE TABLE SalesReturn_FILE_ATTACHMENT (
    intAttachID bigint NULL,
    intRevTxnNo int NULL,
    strSysTxnNo nvarchar(255) NULL,
    strTnxNo nvarchar(255) NULL,
    strRowGuid nvarchar(255) NULL,
    bDeleted bit NULL
);
GO

CREATE TABLE ARCH_IND00106 (
    RevTxnNo int NULL
);
GO

CREATE TABLE ARM_ATTACHMENT_TXN_LINK (
    Flag nvarchar(255) NULL,
    sahh_approve_datetime datetime NULL,
    sahh_approve_user_id int NULL,
    sahh_id int NULL,
    sahh_revision_no int NULL,
    sahh_status nvarchar(255) NULL
);
GO

CREATE TABLE arrevdetail (
    intIdx int NULL,
    txnno int NULL,
    ItemCode nvarchar(255) NULL,
    ItemDesc nvarchar(255) NULL,
    MoreDesc ntext NULL,
    Qty float NULL,
    UOM nvarchar(255) NULL,
    Discount float NULL,
    ItemPrice float NULL,
    FromCurrency nvarchar(255) NULL,
    SystemCurrency nvarchar(255) NULL,
    Ratio float NULL,
    LocalLineTotal float NULL,
    LineTotal float NULL,
    TaxScheme nvarchar(255) NULL,
    TaxAmount float NULL,
    DeliveryDate datetime NULL,
    ReserveCol1 float NULL,
    ReserveCol2 float NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    CompanyID int NULL,
    COAIndex int NULL,
    GroupCode nvarchar(255) NULL
);
GO

CREATE TABLE ARS_DebtorMst (
    CompanyID int NULL,
    Customerid int NULL,
    DebtorCode nvarchar(255) NULL
);
GO

CREATE TABLE ARS_runningnumber (
    prefix nvarchar(255) NULL,
    runningnumber nvarchar(255) NULL
);
GO

CREATE TABLE c (
    strDONo nvarchar(255) NULL
);
GO

CREATE TABLE CashSales_MASTER (
    curTaxAmount float NULL,
    curTaxAmountBaseCurrency float NULL,
    intCompanyID int NULL,
    sono nvarchar(255) NULL,
    [Status] nvarchar(255) NULL
);
GO

CREATE TABLE COA (
    intCOATypeID int NULL,
    intIndex int NULL,
    strCode nvarchar(255) NULL
);
GO

CREATE TABLE CompanyProfile (
    company_id int NULL,
    company_name nvarchar(255) NULL,
    description nvarchar(255) NULL,
    display_footer nvarchar(255) NULL,
    display_term_and_condition nvarchar(255) NULL,
    permission_to_print nvarchar(255) NULL
);
GO

CREATE TABLE ConvertTable (
    intCompanyID int NULL,
    intFromRevNo int NULL,
    intToRevNo int NULL,
    strFromTxnNo nvarchar(255) NULL,
    strFromType nvarchar(255) NULL,
    strToTxnNo nvarchar(255) NULL,
    strToType nvarchar(255) NULL,
    strUserName nvarchar(255) NULL
);
GO

CREATE TABLE CPMCrDbMemo (
    AppliedAmount float NULL,
    DbMemoNo nvarchar(255) NULL
);
GO

CREATE TABLE cpmTxnAttachment (
    intAttachID int NULL
);
GO

CREATE TABLE CRD_SalesInvoiceMst (
    DebtorCode nvarchar(255) NULL,
    DebtorName nvarchar(255) NULL,
    GSTTotalAmount float NULL,
    InvoiceAmount float NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE CRD_SalesInvoicePaymentDt (
    Balance float NULL,
    BankName nvarchar(255) NULL,
    ChequeNo nvarchar(255) NULL,
    CompanyID int NULL,
    Credit float NULL,
    Currency nvarchar(255) NULL,
    Debit float NULL,
    DebtorCode nvarchar(255) NULL,
    DraftNo nvarchar(255) NULL,
    InvoiceNO nvarchar(255) NULL,
    InvoiceNORevNo int NULL,
    ItemNo int NULL,
    PayAmount float NULL,
    PaymentType nvarchar(255) NULL,
    PaymentVoucher nvarchar(255) NULL,
    ReceiptNO nvarchar(255) NULL,
    ReceivedDate datetime NULL,
    ReceivedUser nvarchar(255) NULL,
    ReserveCol1 float NULL,
    ReserveCol2 float NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    RevTxnNo int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE CRD_SalesInvoicePaymentMst (
    CompanyID int NULL,
    RevTxnNo int NULL,
    [Status] int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE d (
    strLastName nvarchar(255) NULL,
    strOtherName nvarchar(255) NULL,
    strPersonnelCode nvarchar(255) NULL
);
GO

CREATE TABLE dbo (
    LineItem nvarchar(255) NULL,
    SalesReturnDetail nvarchar(255) NULL
);
GO

CREATE TABLE Delivery (
    SO_No nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE DeliveryOrder (
    dblAllocQty float NULL,
    intCompanyID int NULL,
    intDoRevTxnNo int NULL,
    intQty int NULL,
    intRevTxnNo int NULL,
    strBatchNo nvarchar(255) NULL,
    strDONO nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strLocation nvarchar(255) NULL,
    strPickingNo nvarchar(255) NULL,
    strToLoco nvarchar(255) NULL,
    strType nvarchar(255) NULL
);
GO

CREATE TABLE DeliveryOrderDtl (
    intRevTxnNo int NULL,
    strDONO nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL
);
GO

CREATE TABLE DeliveryRel (
    RefTxnNo nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE DOItemJoinInventoryItem (
    company_id int NULL,
    inventory_active_qty float NULL,
    sales_invoice_no_item_no nvarchar(255) NULL
);
GO

CREATE TABLE dtl (
    DO_DocNo nvarchar(255) NULL
);
GO

CREATE TABLE GS_CURRENCY_CODE_MASTER (
    curr_code nvarchar(255) NULL,
    curr_desc nvarchar(255) NULL
);
GO

CREATE TABLE GS_CUST_MASTER (
    cust_billing_address1 nvarchar(255) NULL,
    cust_billing_address2 nvarchar(255) NULL,
    cust_billing_address3 nvarchar(255) NULL,
    cust_billing_address4 nvarchar(255) NULL,
    cust_code nvarchar(255) NULL,
    cust_name nvarchar(255) NULL
);
GO

CREATE TABLE GS_EMPLOYEE_MASTER (
    emp_id int NULL,
    emp_name nvarchar(255) NULL
);
GO

CREATE TABLE GS_INVOICE_DETAIL (
    deli_do_no nvarchar(255) NULL,
    do_toitemdet nvarchar(255) NULL,
    item_code nvarchar(255) NULL,
    item_order_qty float NULL,
    itemcode nvarchar(255) NULL
);
GO

CREATE TABLE GS_NEW_DELI_ORDER (
    company_id int NULL,
    deli_to nvarchar(255) NULL,
    do_no nvarchar(255) NULL,
    do_no_revision nvarchar(255) NULL,
    do_revision nvarchar(255) NULL
);
GO

CREATE TABLE GS_NEW_DELI_ORDER_DETAIL (
    company_id int NULL,
    do_no nvarchar(255) NULL,
    do_revision nvarchar(255) NULL,
    item_qty float NULL,
    itemcode nvarchar(255) NULL,
    toitemdet nvarchar(255) NULL
);
GO

CREATE TABLE GS_NEW_SA_DO (
    company_id int NULL,
    create_date datetime NULL,
    create_user nvarchar(255) NULL,
    curr_code nvarchar(255) NULL,
    curr_rate float NULL,
    cust_code nvarchar(255) NULL,
    default_info1 nvarchar(255) NULL,
    default_info2 nvarchar(255) NULL,
    default_info3 nvarchar(255) NULL,
    default_info4 nvarchar(255) NULL,
    default_info5 nvarchar(255) NULL,
    default_info6 nvarchar(255) NULL,
    default_info7 nvarchar(255) NULL,
    default_info8 nvarchar(255) NULL,
    default_info_tag nvarchar(255) NULL,
    dept_code nvarchar(255) NULL,
    disc_amt float NULL,
    do_date datetime NULL,
    do_no nvarchar(255) NULL,
    do_revision nvarchar(255) NULL,
    do_status_desc nvarchar(255) NULL,
    do_status_id int NULL,
    emp_claim_tag nvarchar(255) NULL,
    expect_date datetime NULL,
    gst_claim_tag nvarchar(255) NULL,
    gst_tax_code float NULL,
    incoterms nvarchar(255) NULL,
    manual_tax_tag float NULL,
    mod_date datetime NULL,
    mod_user nvarchar(255) NULL,
    mtd_code nvarchar(255) NULL,
    next_revision_no int NULL,
    outstanding_tag nvarchar(255) NULL,
    previous_revision_no int NULL,
    process_id int NULL,
    process_status nvarchar(255) NULL,
    proj_code nvarchar(255) NULL,
    ref_no nvarchar(255) NULL,
    remark nvarchar(255) NULL,
    salesperson_id int NULL,
    ship_via nvarchar(255) NULL,
    so_no nvarchar(255) NULL,
    std_curr_code nvarchar(255) NULL,
    std_curr_rate float NULL,
    sub_total_local float NULL,
    tag nvarchar(255) NULL,
    tax_calc_method_tag float NULL,
    total_amt_before_discount float NULL,
    total_amt_local float NULL,
    total_before_gst_amt_local float NULL,
    total_manual_tax_amt float NULL
);
GO

CREATE TABLE GS_NEW_SA_DO_DETAIL (
    do_no nvarchar(255) NULL,
    do_revision nvarchar(255) NULL,
    item_no nvarchar(255) NULL,
    itemcode nvarchar(255) NULL,
    tax_rate float NULL
);
GO

CREATE TABLE GS_PAY_METHOD (
    mtd_code nvarchar(255) NULL,
    mtd_desc nvarchar(255) NULL
);
GO

CREATE TABLE GS_PO_TAX_MASTER (
    tax_code float NULL,
    tax_id int NULL
);
GO

CREATE TABLE i (
    Code nvarchar(255) NULL,
    Description nvarchar(255) NULL,
    ID int NULL,
    InvUOM nvarchar(255) NULL
);
GO

CREATE TABLE IN00107 (
    CompID int NULL,
    ItemSerialNo nvarchar(255) NULL
);
GO

CREATE TABLE IND00106 (
    CustomerSerialNo nvarchar(255) NULL,
    RevTxnNo int NULL
);
GO

CREATE TABLE InvoiceItem (
    invoice_no_revision nvarchar(255) NULL,
    sales_invoice_no_item_no nvarchar(255) NULL
);
GO

CREATE TABLE Item_UOM_lookup (
    ConvFactor nvarchar(255) NULL,
    ConvUOM nvarchar(255) NULL,
    ItemID int NULL,
    UOM nvarchar(255) NULL
);
GO

CREATE TABLE ItemLocationTxn (
    intQty int NULL,
    strBatchNo nvarchar(255) NULL,
    strItemCode nvarchar(255) NULL,
    strLocation nvarchar(255) NULL,
    strLoco nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL,
    strTxnType nvarchar(255) NULL
);
GO

CREATE TABLE ivcp (
    uSysmasterRowID nvarchar(50) NULL
);
GO

CREATE TABLE l (
    RevTxnNo int NULL,
    TaxType float NULL
);
GO

CREATE TABLE New_Sales_Picking_Order_Detail (
    Delivery_DONo nvarchar(255) NULL,
    IDX int NULL,
    PickingNo int NULL,
    RelId int NULL
);
GO

CREATE TABLE PEZ00102 (
    Cr nvarchar(255) NULL,
    CrUserID int NULL,
    DeviceID int NULL,
    ItemCode nvarchar(255) NULL,
    ItemUOM nvarchar(255) NULL,
    TranNo nvarchar(255) NULL,
    TxnCode nvarchar(255) NULL
);
GO

CREATE TABLE PUR_SDR (
    sdra_company_id int NULL,
    sdra_datetime datetime NULL,
    sdra_no nvarchar(255) NULL,
    sdra_update_datetime datetime NULL
);
GO

CREATE TABLE PUR_SDR_B_TXNRELPARTY (
    prd_product_id nvarchar(255) NULL,
    sah_company_id int NULL,
    sdrr_bn nvarchar(255) NULL,
    sdrr_col1 nvarchar(255) NULL,
    sdrr_ed nvarchar(255) NULL,
    sdrr_index int NULL,
    sdrr_ln nvarchar(255) NULL,
    sdrr_nw_product_batchno nvarchar(255) NULL,
    sdrr_nw_product_more_desc ntext NULL,
    sdrr_pct nvarchar(255) NULL,
    sdrr_product_qty float NULL,
    sdrr_product_uom nvarchar(255) NULL,
    sdrr_rev_col1 float NULL,
    sdrr_rev_col2 float NULL,
    sdrr_rev_col3 nvarchar(255) NULL,
    sdrr_rev_col4 nvarchar(255) NULL,
    sdrr_rev_col5 nvarchar(255) NULL,
    sdrr_revision_no int NULL,
    sdrr_sn nvarchar(255) NULL
);
GO

CREATE TABLE PUR_SDR_REV (
    Flag bit NULL,
    IssueDate datetime NULL,
    POID int NULL,
    sah_company_id int NULL,
    sah_update_user_id datetime NULL,
    sdra_activity_code nvarchar(255) NULL,
    sdra_activity_desc nvarchar(255) NULL,
    sdra_approve_datetime datetime NULL,
    sdra_approve_user_id int NULL,
    sdra_approve_user_name nvarchar(255) NULL,
    sdra_attn_cp_id int NULL,
    sdra_attn_cp_name nvarchar(255) NULL,
    sdra_attn_to nvarchar(255) NULL,
    sdra_attn_to_desc nvarchar(255) NULL,
    sdra_code nvarchar(255) NULL,
    sdra_comment nvarchar(255) NULL,
    sdra_contact_person nvarchar(255) NULL,
    sdra_contact_person_email nvarchar(255) NULL,
    sdra_contact_person_fax nvarchar(255) NULL,
    sdra_contact_person_phone nvarchar(255) NULL,
    sdra_contact_person_post_remark nvarchar(255) NULL,
    sdra_contact_person_title nvarchar(255) NULL,
    sdra_department nvarchar(255) NULL,
    sdra_dt_formv nvarchar(255) NULL,
    sdra_dt_tov nvarchar(255) NULL,
    sdra_location nvarchar(255) NULL,
    sdra_no nvarchar(255) NULL,
    sdra_prepare_user_id int NULL,
    sdra_prepare_user_name nvarchar(255) NULL,
    sdra_procode nvarchar(255) NULL,
    sdra_PROdesc nvarchar(255) NULL,
    sdra_productid int NULL,
    sdra_projectid int NULL,
    sdra_projectname nvarchar(255) NULL,
    sdra_referenceno nvarchar(255) NULL,
    sdra_remark_2 nvarchar(255) NULL,
    sdra_revision_no int NULL,
    sdra_transport_condition nvarchar(255) NULL,
    sdra_update_datetime datetime NULL,
    SoID int NULL
);
GO

CREATE TABLE PUR_SDR_runningNO (
    prefix nvarchar(255) NULL,
    runningnumber nvarchar(255) NULL
);
GO

CREATE TABLE REV_REL_MASTER (
    intRevTxnNo int NULL,
    strStatus nvarchar(255) NULL
);
GO

CREATE TABLE sa_transaction (
    company_id int NULL,
    CreatorUser nvarchar(255) NULL,
    DocType nvarchar(255) NULL,
    DTMCreation nvarchar(255) NULL,
    DTMMod nvarchar(255) NULL,
    ModUser nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SaleRetMaster (
    CompanyID int NULL,
    RevTxnNo int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SaleRetUOM (
    RevTxnNo int NULL
);
GO

CREATE TABLE Sales_MASTER (
    curTaxAmount float NULL,
    curTaxAmountBaseCurrency float NULL,
    intCompanyID int NULL,
    sono nvarchar(255) NULL,
    [Status] nvarchar(255) NULL
);
GO

-- The delivery order's revisions: its saves write the revision's number as TxnNo and find the row by
-- TxnID, one value.
CREATE TABLE SALESDELIVERYORDER (
    BillTo nvarchar(255) NULL,
    bMultipleCust bit NULL,
    bShipToSame bit NULL,
    Contact nvarchar(255) NULL,
    Creator nvarchar(255) NULL,
    Currency nvarchar(255) NULL,
    CustomerCode nvarchar(255) NULL,
    CustomerName nvarchar(255) NULL,
    CustomerPoNo nvarchar(255) NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    DeliveryDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    FaxNo nvarchar(255) NULL,
    intCompanyID int NULL,
    ModDate datetime NULL,
    ModUser nvarchar(255) NULL,
    PayTerm nvarchar(255) NULL,
    ReserveCol1 nvarchar(255) NULL,
    ReserveCol15 nvarchar(255) NULL,
    ReserveCol2 nvarchar(255) NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    ReserveCol6 nvarchar(255) NULL,
    ReserveCol7 nvarchar(255) NULL,
    ReserveCol8 nvarchar(255) NULL,
    RevisionNo nvarchar(255) NULL,
    SalesRep nvarchar(255) NULL,
    ShipTo nvarchar(255) NULL,
    [Status] nvarchar(255) NULL,
    strRemark nvarchar(255) NULL,
    TelNo nvarchar(255) NULL,
    TxnDate datetime NULL,
    TxnID AS (TxnNo),
    TxnNo int NULL
);
GO

CREATE TABLE SalesDeliveryOrderDetails (
    ComCode nvarchar(255) NULL,
    RevTxnNo int NULL,
    SONo nvarchar(255) NULL,
    [Status] int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesInvoice (
    company_id int NULL,
    RefTxnNo nvarchar(255) NULL,
    sales_invoice_no_revision nvarchar(255) NULL,
    sales_person nvarchar(255) NULL,
    schedule_delivery_date datetime NULL,
    [Status] int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE salesInvoiceDet (
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesInvoiceJoinDOItem (
    delete_status int NULL,
    sales_invoice_no_item_no nvarchar(255) NULL,
    sales_invoice_no_revision nvarchar(255) NULL
);
GO

CREATE TABLE SalesInvoiceRevision (
    company_id int NULL,
    created_timestamp datetime NULL,
    creator_user_id int NULL,
    customer_code_name nvarchar(255) NULL,
    customer_name nvarchar(255) NULL,
    invoice_no nvarchar(255) NULL,
    last_mod_timestamp datetime NULL,
    mod_user_id int NULL,
    Remark nvarchar(255) NULL,
    sales_invoice_date datetime NULL,
    sales_invoice_no_revision nvarchar(255) NULL,
    sales_invoice_status nvarchar(255) NULL
);
GO

CREATE TABLE Salesorder_Details (
    BalDOQty float NULL,
    CompanyID int NULL,
    DOQty float NULL,
    ID int NULL,
    ItemID int NULL,
    [Status] int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesReturn (
    active_flag nvarchar(255) NULL,
    bMultipleCust bit NULL,
    bShipToSame bit NULL,
    company_id int NULL,
    cRatio float NULL,
    creator_id int NULL,
    CustCode nvarchar(255) NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    DocNo nvarchar(255) NULL,
    dtModDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    intCompanyid int NULL,
    intPrevTxnNo int NULL,
    intRevTxnNo int NULL,
    intSRID int NULL,
    intTxnID int NULL,
    mod_user nvarchar(255) NULL,
    OperationTaskCode nvarchar(255) NULL,
    OperationTaskDesc nvarchar(255) NULL,
    PrevTxnNo int NULL,
    RefNo nvarchar(255) NULL,
    RefTxnNo nvarchar(255) NULL,
    ReturnAmount float NULL,
    revision nvarchar(255) NULL,
    RevTermDays nvarchar(255) NULL,
    RevTxnNo int NULL,
    schedule_delivery_date datetime NULL,
    SpId int NULL,
    [Status] nvarchar(255) NULL,
    strBillTo nvarchar(255) NULL,
    strContact nvarchar(255) NULL,
    strCreator nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCustcode nvarchar(255) NULL,
    strCustname nvarchar(255) NULL,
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
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesReturnAttachment (
    RevTxnNo int NULL,
    Seq int NULL
);
GO

CREATE TABLE SalesReturnDet (
    company_id int NULL,
    item_code nvarchar(255) NULL,
    location_id int NULL,
    Qty float NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesReturnMaster (
    SOReturnNo nvarchar(255) NULL
);
GO

CREATE TABLE SalesReturnRev (
    ExtraDisc float NULL,
    item_code nvarchar(255) NULL,
    location_id int NULL,
    Qty float NULL,
    TotalAmount float NULL,
    TxnNo nvarchar(255) NULL,
    UOM nvarchar(255) NULL
);
GO

CREATE TABLE SalesReturnRevRel (
    active_flag nvarchar(255) NULL,
    RefTxnNo nvarchar(255) NULL,
    RevTxnNo int NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE sdo (
    CreatorUserID nvarchar(255) NULL,
    DBDocNo nvarchar(255) NULL,
    Doc_Date datetime NULL,
    Doc_No nvarchar(255) NULL,
    LastModifyUserID nvarchar(255) NULL,
    SalesPerson nvarchar(255) NULL,
    [Status] nvarchar(255) NULL
);
GO

CREATE TABLE SI_DO (
    company_id int NULL,
    do_no_revision nvarchar(255) NULL,
    sales_invoice_no_revision nvarchar(255) NULL
);
GO

CREATE TABLE SL_DO_DTx (
    CompanyID int NULL,
    DONO nvarchar(255) NULL,
    RevTxnNo int NULL,
    SORevTxnNo int NULL,
    SOSysGenDtlNo nvarchar(255) NULL,
    SOTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE SL_DO_MTx (
    CompanyID int NULL,
    CreateBy nvarchar(255) NULL,
    CurrencyCode nvarchar(255) NULL,
    DiscAmt float NULL,
    DiscPerc float NULL,
    DODate datetime NULL,
    DONO nvarchar(255) NULL,
    EntityCode nvarchar(255) NULL,
    ExchangeRate float NULL,
    FaxNo nvarchar(255) NULL,
    GrossAmt float NULL,
    JournNo nvarchar(255) NULL,
    NetTotalAmt float NULL,
    RefDocNo nvarchar(255) NULL,
    RefNo nvarchar(255) NULL,
    RevTxnNo int NULL,
    SONO nvarchar(255) NULL,
    SpecialRemark1 nvarchar(255) NULL,
    SpecialRemark2 nvarchar(255) NULL,
    SpecialRemark3 nvarchar(255) NULL,
    SpecialRemark4 nvarchar(255) NULL,
    [Status] int NULL,
    TaxAmt float NULL,
    TaxCode float NULL,
    TaxPerc float NULL,
    TelNo nvarchar(255) NULL
);
GO

CREATE TABLE SL_SO_DTx (
    genDtlNo nvarchar(255) NULL,
    SoRevTxnNo int NULL,
    SoTxnNo nvarchar(255) NULL,
    [Status] nvarchar(255) NULL
);
GO

CREATE TABLE SR (
    CreatorUserID nvarchar(255) NULL,
    DBDocNo nvarchar(255) NULL,
    DO_DocNo nvarchar(255) NULL,
    Doc_Date datetime NULL,
    Doc_No nvarchar(255) NULL,
    LastModifyUserID nvarchar(255) NULL,
    SalesPerson nvarchar(255) NULL,
    [Status] nvarchar(255) NULL
);
GO

CREATE TABLE srctable (
    fld_CompanyName nvarchar(255) NULL,
    fld_CreatedUserID nvarchar(255) NULL,
    fld_DOTxnNo nvarchar(255) NULL,
    fld_ModifiedUserID nvarchar(255) NULL,
    fld_PODONo nvarchar(255) NULL,
    fld_SalesPerson nvarchar(255) NULL,
    fld_Status nvarchar(255) NULL
);
GO

CREATE TABLE StockCard_Sales (
    BatchNo nvarchar(255) NULL,
    ComCode nvarchar(255) NULL,
    CompanyID int NULL,
    DOTxnNo bigint NULL,
    ID int NULL,
    SOBalance float NULL,
    [Status] int NULL
);
GO

CREATE TABLE SystemCode (
    intSystemCodeID int NULL,
    strSystemCode nvarchar(255) NULL,
    strSystemType nvarchar(255) NULL
);
GO

CREATE TABLE T0009_LookupCode_Detail (
    intCompanyID int NULL,
    intLookupID int NULL,
    strLookupCode nvarchar(255) NULL,
    strLookupCode_Text nvarchar(255) NULL,
    strLookupType nvarchar(255) NULL
);
GO

CREATE TABLE T0030_SHIPLIST_DETAIL_REL (
    bInfoCol5 bit NULL,
    dblUserCol10 float NULL,
    dblUserCol11 float NULL,
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    intSORevTxnNo int NULL,
    intStrInfoKey int NULL,
    MoreDesc ntext NULL,
    strColDTInfo1 nvarchar(255) NULL,
    strSONo nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL,
    strUserCol1 nvarchar(255) NULL,
    strUserCol12 nvarchar(255) NULL,
    strUserCol13 nvarchar(255) NULL,
    strUserCol14 nvarchar(255) NULL,
    strUserCol3 nvarchar(255) NULL,
    strUserCol4 nvarchar(255) NULL,
    strUserCol6 nvarchar(255) NULL,
    strUserCol7 nvarchar(255) NULL,
    strUserCol8 nvarchar(255) NULL,
    strUserCol9 nvarchar(255) NULL
);
GO

CREATE TABLE T0030_SHIPLIST_MASTER_REL (
    dtTxnDate datetime NULL,
    intCompanyID int NULL,
    intRevisionNo int NULL,
    intRevTxnNo int NULL,
    strCreator nvarchar(255) NULL,
    strCustomerCode nvarchar(255) NULL,
    strCustomerName nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
    strSONo nvarchar(255) NULL,
    strStatusCode nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE T0060_DO_DETAIL_REL (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    intSORevTxnNo int NULL,
    strSONo nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE T0060_DO_Master_Rel (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strStatusCode nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE T0100_So_MASTER (
    intCompanyID int NULL,
    strContact nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCustomerCode nvarchar(255) NULL,
    strCustomerName nvarchar(255) NULL,
    strFax nvarchar(255) NULL,
    strOrderNo nvarchar(255) NULL,
    strPayTerm nvarchar(255) NULL,
    strSalesPerson nvarchar(255) NULL,
    strShipTo nvarchar(255) NULL,
    strTel nvarchar(255) NULL,
    strTo nvarchar(255) NULL
);
GO

CREATE TABLE T0300_Job_ATTACHMENT_REL (
    binAttachment nvarchar(255) NULL,
    intAttachId int NULL,
    intRevTxnNo int NULL,
    strStage nvarchar(255) NULL
);
GO

CREATE TABLE T0300_Job_MASTER_REL (
    bMultipleCust bit NULL,
    bShipToSame bit NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    dtModDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    intCompanyID int NULL,
    intRevisionNo int NULL,
    intRevTxnNo int NULL,
    intStatusID int NULL,
    Priority nvarchar(255) NULL,
    Ship_By nvarchar(255) NULL,
    strContact nvarchar(255) NULL,
    strCreator nvarchar(255) NULL,
    strCurrency nvarchar(255) NULL,
    strCustomerCode nvarchar(255) NULL,
    strCustomerName nvarchar(255) NULL,
    strCustPONo nvarchar(255) NULL,
    strFax nvarchar(255) NULL,
    strModUser nvarchar(255) NULL,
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
    strSalesPerson nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strShipTo nvarchar(255) NULL,
    strStatusCode nvarchar(255) NULL,
    strTel nvarchar(255) NULL,
    strTermOfPayment nvarchar(255) NULL,
    strTo nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE T0400_Job_DETAIL_REL (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strModUser nvarchar(255) NULL,
    strSalesOrderNo nvarchar(255) NULL,
    strStatusCode nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE T0950_SYS_USER_FILE_MAP (
    intFileID int NULL,
    intTxnID int NULL,
    strFileRealName nvarchar(255) NULL,
    strModule nvarchar(255) NULL,
    strType nvarchar(255) NULL
);
GO

CREATE TABLE t1 (
    dtTxnDate datetime NULL,
    strCreator nvarchar(255) NULL,
    strCustomerCode nvarchar(255) NULL,
    strCustomerName nvarchar(255) NULL,
    strSalesRep nvarchar(255) NULL,
    strSONo nvarchar(255) NULL,
    strStatusCode nvarchar(255) NULL,
    strTxnNo nvarchar(255) NULL
);
GO

CREATE TABLE t2 (
    strModUser nvarchar(255) NULL,
    strSalesOrderNo nvarchar(255) NULL,
    strSalesPerson nvarchar(255) NULL
);
GO

CREATE TABLE t4 (
    dtTxnDate datetime NULL,
    strModUser nvarchar(255) NULL
);
GO

CREATE TABLE tb_BinTransactionMaster (
    fld_CompanyID int NULL,
    fld_SKCode nvarchar(255) NULL,
    fld_SourceCode nvarchar(255) NULL,
    fld_SourceType int NULL,
    fld_TranSubType int NULL,
    fld_UOM nvarchar(255) NULL
);
GO

CREATE TABLE tb_document (
    tb_company_id int NULL,
    tb_doc_inv_no nvarchar(255) NULL,
    tb_doc_no nvarchar(255) NULL,
    tb_is_active int NULL,
    tb_tran_code nvarchar(255) NULL
);
GO

CREATE TABLE tb_DOItem (
    fld_BalQty float NULL,
    fld_BaseDocKey nvarchar(255) NULL,
    fld_SKCode nvarchar(255) NULL,
    fld_UOM nvarchar(255) NULL
);
GO

CREATE TABLE tb_FinishedGoods (
    fld_BalQty float NULL,
    fld_BUOM nvarchar(255) NULL,
    fld_Code nvarchar(255) NULL,
    fld_CompanyID int NULL,
    fld_CurPrice float NULL,
    fld_TaxType float NULL,
    fld_UOM nvarchar(255) NULL,
    fld_Value float NULL
);
GO

CREATE TABLE tb_rec_filter (
    tb_company_id int NULL,
    tb_convert_fr_rev_no int NULL,
    tb_convert_fr_txn_no nvarchar(255) NULL,
    tb_convert_fr_type nvarchar(255) NULL,
    tb_convert_to_type nvarchar(255) NULL,
    tb_convertto_rev_no int NULL,
    tb_convertto_txn_no nvarchar(255) NULL,
    tb_so_no nvarchar(255) NULL,
    tb_user_id int NULL
);
GO

CREATE TABLE tb_SalesInvoiceMaster (
    fld_BaseDocKey nvarchar(255) NULL,
    fld_CompanyID int NULL,
    fld_CreatedDate datetime NULL,
    fld_CurRate float NULL
);
GO

CREATE TABLE tb_SIV2SI (
    fld_RevTxnNo int NULL,
    fld_Status nvarchar(255) NULL,
    len_PayAmt float NULL
);
GO

CREATE TABLE tblARInvoice (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strInvoiceNo nvarchar(255) NULL
);
GO

CREATE TABLE tblARInvoice_REV (
    dtmLastRevisedDateTime datetime NULL,
    intRevTxnNo int NULL,
    strBranchCode nvarchar(255) NULL,
    strCreditTermUDC nvarchar(255) NULL,
    strInvoiceNo nvarchar(255) NULL,
    strSalesPersonCode nvarchar(255) NULL,
    strSONo nvarchar(255) NULL
);
GO

CREATE TABLE tblARInvoiceDet_REV (
    intRevTxnNo int NULL,
    strInvoiceNo nvarchar(255) NULL,
    strSONo nvarchar(255) NULL
);
GO

CREATE TABLE tblARSalesPicking_REV (
    dtmPickingDate datetime NULL,
    intRevTxnNo int NULL,
    strPickingNo nvarchar(255) NULL
);
GO

CREATE TABLE tblARSalesPickingDet_REV (
    intRevTxnNo int NULL,
    strPickingNo nvarchar(255) NULL
);
GO

CREATE TABLE tblCompanyUser (
    company_ID int NULL,
    Uid nvarchar(255) NULL,
    UserName nvarchar(255) NULL
);
GO

CREATE TABLE tblCPBranch (
    strBranchCode nvarchar(255) NULL,
    strBranchName nvarchar(255) NULL
);
GO

CREATE TABLE tblCPItem (
    strItemDescription nvarchar(255) NULL,
    strItemNo nvarchar(255) NULL
);
GO

CREATE TABLE tblCPItemUOM (
    dblQtyPerUnit2 float NULL,
    dblQtyPerUnit3 float NULL,
    intCompanyLocationID int NULL,
    strCompanyID nvarchar(255) NULL,
    strItemUOMID nvarchar(255) NULL,
    strUnit1 nvarchar(255) NULL,
    strUnit2 nvarchar(255) NULL,
    strUnit3 nvarchar(255) NULL
);
GO

CREATE TABLE tblFAModuleTxnLog (
    dtmConfirmedDateTime datetime NULL,
    dtmLastUpdateDateTime datetime NULL,
    dtmTxnDate datetime NULL,
    intSequence int NULL,
    strLastUpdateUserID nvarchar(255) NULL,
    strName nvarchar(255) NULL,
    strTransactionNo nvarchar(255) NULL,
    strUDC nvarchar(255) NULL,
    strUDCType nvarchar(255) NULL
);
GO

CREATE TABLE tblInvoiceTxn (
    Confirmed_On nvarchar(255) NULL,
    RecordStatus nvarchar(255) NULL,
    Rev_TXN_NO int NULL,
    Updated_On datetime NULL
);
GO

CREATE TABLE tblInvoiceTxnItem (
    Company_ID int NULL,
    Customer_ID int NULL,
    Exclude nvarchar(255) NULL,
    Item_code nvarchar(255) NULL,
    Item_Line_no nvarchar(255) NULL,
    item_type nvarchar(255) NULL,
    Quantity float NULL,
    Ref_Txn_No nvarchar(255) NULL,
    Rev_TXN_No int NULL,
    UOM nvarchar(255) NULL
);
GO

CREATE TABLE tblItemUOM (
    Item_code nvarchar(255) NULL,
    UOM_id int NULL,
    Uom_qty float NULL
);
GO

CREATE TABLE tblNewSalesCreditNoteHd (
    intRevTxnNo int NULL,
    strDONO nvarchar(255) NULL,
    strSONo nvarchar(255) NULL
);
GO

CREATE TABLE tblNewSalesDeliveryOrderDt (
    dblDOItemCopiedQty float NULL,
    dblDOItemDiscount float NULL,
    dblDOItemNetAmount float NULL,
    dblDOItemPricePerUnit float NULL,
    dblDOItemQty float NULL,
    intCompanyLocationID int NULL,
    strDOItemDesc nvarchar(255) NULL,
    strDOItemNo nvarchar(255) NULL,
    strDOItemUOM nvarchar(255) NULL,
    strDONo nvarchar(255) NULL,
    strINVTModule nvarchar(255) NULL,
    strINVTTransNo nvarchar(255) NULL,
    strItemNo nvarchar(255) NULL,
    strItemUOMID nvarchar(255) NULL,
    uSysMasterRowID nvarchar(50) NULL,
    uSysRowID nvarchar(50) NULL
);
GO

CREATE TABLE tblNewSalesDeliveryOrderHd (
    intRevTxnNo int NULL,
    strCompanyID nvarchar(255) NULL,
    strDONO nvarchar(255) NULL,
    strSONo nvarchar(255) NULL,
    uSysRowID nvarchar(50) NULL
);
GO

CREATE TABLE tblNewSalesInvoiceDt (
    strDOItemNo nvarchar(255) NULL,
    strDONO nvarchar(255) NULL,
    strIVCItemDescription nvarchar(255) NULL,
    uSysMasterRowID nvarchar(50) NULL,
    uSysRowID nvarchar(50) NULL
);
GO

CREATE TABLE tblNewSalesInvoiceHd (
    strInvoiceNo nvarchar(255) NULL,
    uSysRowID nvarchar(50) NULL
);
GO

CREATE TABLE tblPickingTxn (
    Rev_Txn_No int NULL,
    Txn_no nvarchar(255) NULL
);
GO

CREATE TABLE tblPickingTxnItem (
    Company_id int NULL,
    item_code nvarchar(255) NULL,
    qty_Done_To_Invoice float NULL,
    Quantity float NULL,
    Rev_Txn_Ref_No int NULL,
    Txn_no nvarchar(255) NULL
);
GO

CREATE TABLE tblSales_Delivery_Master (
    strCurrency nvarchar(255) NULL,
    strInvLoc nvarchar(255) NULL,
    strRepName nvarchar(255) NULL
);
GO

CREATE TABLE tblSales_Invoice_Master (
    intRevTxnNo int NULL,
    strAttach nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesInvoiceMNMatrix (
    Company_id int NULL,
    Convert_Txn_No nvarchar(255) NULL,
    do_txn_no nvarchar(255) NULL,
    Txn_No nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesInvoiceRevRelTable (
    intRevTxnNo int NULL,
    strRevisionNo nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesInvoiceTableMaster (
    bMultipleCust bit NULL,
    bShipToSame bit NULL,
    cratio float NULL,
    dblReservecol11 float NULL,
    dblReservecol12 float NULL,
    dblReservecol13 float NULL,
    dblReservecol14 float NULL,
    DeliveryCharges float NULL,
    dtModDate datetime NULL,
    dtReserveCol10 datetime NULL,
    dtReserveCol9 datetime NULL,
    dtTxnDate datetime NULL,
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    intTxnNo int NULL,
    InvoiceDate datetime NULL,
    LessDeposit float NULL,
    NetAmount float NULL,
    ReceiveAmount float NULL,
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
    TxnTaxAmount float NULL,
    TxnTaxScheme float NULL
);
GO

CREATE TABLE tblSalesOrderTxn (
    BalToInvoice nvarchar(255) NULL,
    Company_ID int NULL,
    Txn_No nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesOrderTxnItem (
    Company_ID int NULL,
    Item_code nvarchar(255) NULL,
    qtyDoneToInvoice float NULL,
    Rev_TXN_No int NULL,
    Txn_No nvarchar(255) NULL
);
GO

CREATE TABLE tblSalesPerson (
    sales nvarchar(255) NULL,
    SpId int NULL
);
GO

CREATE TABLE tblsalesrep (
    intCompanyID int NULL,
    sequencename nvarchar(255) NULL
);
GO

-- The delivery order's lines (IsSalesDeliveryStillOpen), by revision: each line's quantity is
-- still open (nothing records a part of it delivered).
CREATE VIEW tblsd_rvdtl AS
SELECT sdrr_revision_no AS txn_no, sdrr_product_qty AS OpenQty FROM PUR_SDR_B_TXNRELPARTY;
GO

CREATE TABLE tblsda (
    company_id int NULL,
    CreatorUserID nvarchar(255) NULL,
    DBDocNo nvarchar(255) NULL,
    DO_DocNo nvarchar(255) NULL,
    Doc_Date datetime NULL,
    Doc_No nvarchar(255) NULL,
    ETA_Date datetime NULL,
    Journaltype nvarchar(255) NULL,
    Last_Modify_On nvarchar(255) NULL,
    LastModifyUserID nvarchar(255) NULL,
    Local_Net nvarchar(255) NULL,
    Net nvarchar(255) NULL,
    RV_DocNo nvarchar(255) NULL,
    SalesPerson nvarchar(255) NULL,
    SO_DocDate datetime NULL,
    SO_DocNo nvarchar(255) NULL,
    So_Txnno nvarchar(255) NULL,
    [Status] nvarchar(255) NULL,
    txn_no nvarchar(255) NULL
);
GO

CREATE TABLE tblsdadetail (
    company_id int NULL,
    convfactor nvarchar(255) NULL,
    description nvarchar(255) NULL,
    item_code nvarchar(255) NULL,
    qty float NULL,
    sd_txnno nvarchar(255) NULL,
    uom_code nvarchar(255) NULL
);
GO

CREATE TABLE tblsdadtl (
    company_ID int NULL,
    DO_DocNo nvarchar(255) NULL,
    Sdo_txnno nvarchar(255) NULL
);
GO

CREATE TABLE tblso (
    company_id int NULL,
    SO_DocNo nvarchar(255) NULL,
    txn_no nvarchar(255) NULL
);
GO

CREATE TABLE tforsale_DispatchNote (
    code nvarchar(255) NULL,
    item_code nvarchar(255) NULL,
    rev_txn_no int NULL,
    unit_price float NULL
);
GO

CREATE TABLE tforsaleDO (
    code nvarchar(255) NULL,
    item_code nvarchar(255) NULL,
    unit_price float NULL
);
GO

CREATE TABLE tforsalePreparedPickList (
    code nvarchar(255) NULL,
    item_code nvarchar(255) NULL,
    rev_txn_no int NULL,
    unit_price float NULL
);
GO

CREATE TABLE tForSalesDO (
    Bal_to_Deliver nvarchar(255) NULL,
    code nvarchar(255) NULL,
    item_code nvarchar(255) NULL,
    rev_txn_no int NULL,
    SequenceNo int NULL,
    unit_price float NULL
);
GO

CREATE TABLE tForSalesDO_Seq (
    rev_txn_no int NULL
);
GO

CREATE TABLE transaction_d (
    DocType nvarchar(255) NULL,
    RefDate datetime NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE tReportSalesTransaction_Report_Relations (
    RelationsCode nvarchar(255) NULL,
    rev_txn_no int NULL
);
GO

CREATE TABLE tsp (
    sales nvarchar(255) NULL
);
GO

CREATE TABLE txns_ps_rev_rel (
    txns_ps_rev_rel_fr_txn_no nvarchar(255) NULL,
    txns_ps_rev_rel_to_rev_no int NULL,
    txns_ps_rev_rel_to_txn_no int NULL
);
GO

CREATE TABLE txns_si_rev (
    txns_si_rev_company_id int NULL,
    txns_si_rev_Cust_code nvarchar(255) NULL,
    txns_si_rev_id int NULL,
    txns_si_rev_rev_no int NULL,
    txns_si_rev_txn_no int NULL
);
GO

CREATE TABLE txns_si_rev_rel (
    txns_si_rev_fr_txn_no int NULL,
    txns_si_rev_id int NULL,
    txns_si_rev_rel_company_id int NULL,
    txns_si_rev_rel_due_amt float NULL,
    txns_si_rev_rel_fr_txn_no nvarchar(255) NULL,
    txns_si_rev_rel_id int NULL,
    txns_si_rev_rel_rcv_amt float NULL,
    txns_si_rev_rel_receiving_ratio float NULL,
    txns_si_rev_rel_rev_txn_no int NULL,
    txns_si_rev_rel_status nvarchar(255) NULL,
    txns_si_rev_rel_to_rev_no int NULL,
    txns_si_rev_rel_to_txn_no int NULL,
    txns_si_rev_to_rev_no int NULL,
    txns_si_rev_to_txn_no int NULL
);
GO

-- The receive payment's bank names (Common.LookupBkName).
CREATE TABLE Bank_Credit_Card (
    Company_Code int NULL,
    CREDIT_CARD_NAME nvarchar(255) NULL
);
GO

-- The payment types the receive payment's and the payment's type boxes list (Common.LookupPaymentType):
-- nothing writes them; a type typed into a box is kept on the payment. Keyed by text (the lookup puts an empty key first).
CREATE TABLE tblPaymentType (
    PaymentTypeID nvarchar(20) NULL,
    Code nvarchar(255) NULL,
    Desc_1 nvarchar(255) NULL,
    Desc_2 nvarchar(255) NULL,
    DESC_3 nvarchar(255) NULL
);
GO

CREATE TABLE tblPaymentTypeStatus (
    PaymentTypeStatus nvarchar(20) NULL,
    Code nvarchar(255) NULL,
    Desc_1 nvarchar(255) NULL,
    Desc_2 nvarchar(255) NULL,
    DESC_3 nvarchar(255) NULL
);
GO

CREATE TABLE txns_srp_master (
    txns_srp_company_id int NULL,
    txns_srp_id int IDENTITY(1,1) PRIMARY KEY,
    txns_srp_no nvarchar(255) NULL,
    txns_srp_rev_no int NULL
);
GO

CREATE TABLE txns_srp_rev (
    txns_srp_cust_code nvarchar(255) NULL,
    txns_srp_cust_name nvarchar(255) NULL,
    txns_srp_id int NULL,
    txns_srp_no nvarchar(255) NULL,
    txns_srp_rev_bal_cf float NULL,
    txns_srp_rev_bank_name nvarchar(255) NULL,
    txns_srp_rev_bill_to nvarchar(255) NULL,
    txns_srp_rev_ccy_rate float NULL,
    txns_srp_rev_chq_no nvarchar(255) NULL,
    txns_srp_rev_company_id int NULL,
    txns_srp_rev_contact nvarchar(255) NULL,
    txns_srp_rev_create_date datetime NULL,
    txns_srp_rev_create_user nvarchar(255) NULL,
    txns_srp_rev_cust_code nvarchar(255) NULL,
    txns_srp_rev_cust_name nvarchar(255) NULL,
    txns_srp_rev_due_amt float NULL,
    txns_srp_rev_fax_no nvarchar(255) NULL,
    txns_srp_rev_id int IDENTITY(1,1) PRIMARY KEY,
    txns_srp_rev_le_cn_amt float NULL,
    txns_srp_rev_mlti_cust_flag bit NULL,
    txns_srp_rev_mod_date datetime NULL,
    txns_srp_rev_mod_user nvarchar(255) NULL,
    txns_srp_rev_net_amt float NULL,
    txns_srp_rev_no int NULL,
    txns_srp_rev_pay_type nvarchar(255) NULL,
    txns_srp_rev_rcv_amt float NULL,
    txns_srp_rev_Remarks nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col1 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col10 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col11 float NULL,
    txns_srp_rev_Reserved_Col12 float NULL,
    txns_srp_rev_Reserved_Col13 float NULL,
    txns_srp_rev_Reserved_Col14 float NULL,
    txns_srp_rev_Reserved_Col15 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col2 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col3 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col4 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col5 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col6 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col7 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col8 nvarchar(255) NULL,
    txns_srp_rev_Reserved_Col9 nvarchar(255) NULL,
    txns_srp_rev_rev_no int NULL,
    txns_srp_rev_rev_txn_no int NULL,
    txns_srp_rev_status nvarchar(255) NULL,
    txns_srp_rev_Tel_no nvarchar(255) NULL,
    txns_srp_rev_txn_date datetime NULL,
    txns_srp_rev_txn_inv_date datetime NULL,
    txns_srp_rev_txn_no int NULL
);
GO

CREATE TABLE txns_srp_rev_attchmt (
    txns_srp_rev_attchmt_attch_id int NULL,
    txns_srp_rev_attchmt_create_date datetime NULL,
    txns_srp_rev_attchmt_create_user nvarchar(255) NULL,
    txns_srp_rev_attchmt_filename nvarchar(255) NULL,
    txns_srp_rev_attchmt_pathname nvarchar(255) NULL,
    txns_srp_rev_attchmt_rev_txn_no int NULL
);
GO

CREATE TABLE txns_srp_rev_rel (
    txns_si_rev_rel_fr_txn_no nvarchar(255) NULL,
    txns_srp_no nvarchar(255) NULL,
    txns_srp_rev_no int NULL,
    txns_srp_rev_rel_fr_rev_no int NULL,
    txns_srp_rev_rel_fr_txn_no nvarchar(255) NULL,
    txns_srp_rev_rel_to_rev_no int NULL,
    txns_srp_rev_rel_to_txn_no int NULL
);
GO

CREATE TABLE txns_srp_rev_rel_dtl (
    CCY nvarchar(255) NULL,
    ECCY nvarchar(255) NULL,
    ERATE float NULL,
    Flag bit NULL,
    RATE float NULL,
    [Status] nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_Adv_Ratio float NULL,
    txns_srp_rev_rel_dtl_CCY nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_company_id int NULL,
    txns_srp_rev_rel_dtl_Descriptions ntext NULL,
    txns_srp_rev_rel_dtl_EquiCurr nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_EquiRate float NULL,
    txns_srp_rev_rel_dtl_flag float NULL,
    txns_srp_rev_rel_dtl_idx int NULL,
    txns_srp_rev_rel_dtl_InvDueAmt float NULL,
    txns_srp_rev_rel_dtl_no nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_Rcv_amt float NULL,
    txns_srp_rev_rel_dtl_Reserved_Col1 float NULL,
    txns_srp_rev_rel_dtl_Reserved_Col2 float NULL,
    txns_srp_rev_rel_dtl_Reserved_Col3 nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_Reserved_Col4 nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_Reserved_Col5 nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_rev_no int NULL,
    txns_srp_rev_rel_dtl_rev_txn_no int NULL,
    txns_srp_rev_rel_dtl_SIAmt float NULL,
    txns_srp_rev_rel_dtl_SINo nvarchar(255) NULL,
    txns_srp_rev_rel_dtl_txn_date datetime NULL,
    txns_srp_rev_rel_rev_txn_no int NULL
);
GO

CREATE TABLE V_SalesShip_Deliveryorder (
    intCompanyID int NULL,
    intRevTxnNo int NULL,
    strTxnNo nvarchar(255) NULL,
    strType nvarchar(255) NULL
);
GO

CREATE TABLE v_tblsalesdeliveryorderdetailconverttoreturn (
    intRevTxnNo int NULL,
    strDONo nvarchar(255) NULL
);
GO

CREATE TABLE view_sys_SODStatus (
    description nvarchar(255) NULL,
    status_code nvarchar(255) NULL
);
GO

CREATE TABLE view_sys_SODStatus_sa (
    description nvarchar(255) NULL,
    status_code nvarchar(255) NULL,
    status_type nvarchar(255) NULL
);
GO

CREATE TABLE view_transaction (
    DocDate datetime NULL,
    doctype nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL
);
GO

CREATE TABLE WarehouseTransactionDetail (
    company_id int NULL,
    sales_invoice_no_item_no nvarchar(255) NULL,
    warehouse_active_qty float NULL
);
GO

CREATE VIEW Sales_SalesPacking AS SELECT * FROM DOP;
GO

-- A delivery order's link to the document it was converted from (clsNewSalesDeliveryOrder.SaveAndVoid),
-- written without a column list.
CREATE TABLE PUR_SDR_RELATION_B (
    FromSONO nvarchar(255) NULL,
    FromTxnNo nvarchar(255) NULL,
    FromRevNo int NULL,
    FromType nvarchar(255) NULL,
    ToTxnNo nvarchar(255) NULL,
    ToRevNo int NULL,
    ToType nvarchar(255) NULL,
    UserID nvarchar(255) NULL,
    CompanyID int NULL,
    Reserve1 nvarchar(255) NULL,
    Reserve2 nvarchar(255) NULL,
    Reserve3 nvarchar(255) NULL,
    Reserve4 nvarchar(255) NULL,
    Reserve5 nvarchar(255) NULL
);
GO

-- The balance check of a sales order line (clsNewSalesOrder.IsSalesOrderOverDelivered with
-- @ForDelivery 1, IsSalesOrderOverInvoiced with 0): one row whose qty is how far @CurrentQty more
-- of the item would take what is already delivered (the lines of the delivery orders converted
-- from the order revision) or invoiced (the invoice lines grouped under the order's number) past
-- the quantity ordered on that revision; 0 while it stays within.
CREATE FUNCTION dbo.UFN_CalculateItemDeliveredOutstandingBySOIDByBusinessPartner
    (@ItemCode nvarchar(255), @UOM nvarchar(255), @CompanyID int, @CurrentQty float,
     @BusinessPartner nvarchar(255), @SalesOrderRevision nvarchar(255), @ForDelivery int)
RETURNS TABLE
AS
RETURN (
    SELECT CASE WHEN done.qty + @CurrentQty > ordered.qty THEN done.qty + @CurrentQty - ordered.qty ELSE 0 END AS qty
    FROM (SELECT ISNULL(SUM(Qty), 0) AS qty FROM SalesOrderDetail
          WHERE RevTxnNo = @SalesOrderRevision AND ItemCode = @ItemCode) AS ordered
    CROSS JOIN (
        SELECT CASE WHEN @ForDelivery = 1 THEN
                   (SELECT ISNULL(SUM(d.sdrr_product_qty), 0) FROM PUR_SDR_B_TXNRELPARTY d
                    INNER JOIN PUR_SDR_RELATION_B r ON r.ToRevNo = d.sdrr_revision_no
                    WHERE r.FromRevNo = @SalesOrderRevision AND d.prd_product_id = @ItemCode
                      AND d.sdrr_product_uom = @UOM AND d.sah_company_id = @CompanyID)
               ELSE
                   (SELECT ISNULL(SUM(i.Qty), 0) FROM arrevdetail i
                    INNER JOIN SalesOrder o ON o.TxnNo = i.GroupCode
                    WHERE o.RevTxnNo = @SalesOrderRevision AND i.ItemCode = @ItemCode
                      AND i.UOM = @UOM AND i.CompanyID = @CompanyID)
               END AS qty) AS done
)
GO

-- One line per saved or confirmed document revision (Audit.SaveAuditTrail).
CREATE TABLE AuditTrailMain (
    ModuleName nvarchar(255) NULL,
    TxnNo nvarchar(255) NULL,
    RevTxnNo int NULL,
    ModUser nvarchar(255) NULL,
    ModDate datetime NULL,
    Description nvarchar(255) NULL
);
GO

-- The customer statement (SalesComm.AddCustomerStatement): one entry per posting with the running
-- balance of the customer; the customers as it looks them up (tblCustomer: the customer master)
-- and the running numbers of its posting modules ('016' a credit, '019' a debit, '021' a
-- reversal), one row each.
CREATE TABLE tblCusterStatement (
    ID int IDENTITY(1,1) PRIMARY KEY,
    CustomerID int NULL,
    CreditAmt decimal(18, 2) NULL,
    DebitAmt decimal(18, 2) NULL,
    Balance decimal(18, 2) NULL,
    RefNo nvarchar(200) NULL,
    TxnDesc nvarchar(200) NULL
);
GO

CREATE VIEW tblCustomer AS
SELECT intCustID AS ID, strCustCode AS Code, intCompanyID AS CompanyID,
    intCustID AS customerid, intCompanyID AS company_id
FROM CustomerInfo;
GO

-- The customers as the sales screens' customer pick lists them (XtraFrmCommonSearch,
-- Common.LookupCustomerbyKeyword: code and name first): those the customer editor writes.
CREATE VIEW T_Customer AS
SELECT strCustCode AS CustomerCode, strCustName AS CustomerName, intCustID AS CustomerID, intCompanyID AS CompanyID FROM CustomerInfo;
GO

CREATE TABLE tblSy_RunningNumber (
    ModuleID nvarchar(10) NULL,
    EN int NOT NULL DEFAULT 0
);
GO

INSERT INTO tblSy_RunningNumber (ModuleID) VALUES ('016');
INSERT INTO tblSy_RunningNumber (ModuleID) VALUES ('019');
INSERT INTO tblSy_RunningNumber (ModuleID) VALUES ('021');
GO
