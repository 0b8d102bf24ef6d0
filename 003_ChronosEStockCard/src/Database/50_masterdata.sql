-- Master data: customers, suppliers, items, lookup lists, prices, currencies, tax schemes, cost
-- centres, companies and location maps. The tables the master-data screens write (columns as the
-- business classes name them); one batch per table.

-- The customers clsCustomer writes (XtraFrmCustomer).
CREATE TABLE CustomerInfo (
    intCustID int IDENTITY(1,1) PRIMARY KEY,
    SalesPerson nvarchar(255) NULL,
    SameAsAddress nvarchar(255) NULL,
    ShipAddress1 nvarchar(255) NULL,
    ShipAddress2 nvarchar(255) NULL,
    ShipAddress3 nvarchar(255) NULL,
    ShipAddress4 nvarchar(255) NULL,
    ShipCity nvarchar(255) NULL,
    ShipCompany nvarchar(255) NULL,
    ShipContactPerson nvarchar(255) NULL,
    ShipCountry nvarchar(255) NULL,
    ShipPhoneNo nvarchar(255) NULL,
    ShipPostCode nvarchar(255) NULL,
    ShipState nvarchar(255) NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL,
    intCompanyID int NULL,
    intStatusID int NULL,
    strCity nvarchar(255) NULL,
    strContactEmail nvarchar(255) NULL,
    strContactPerson nvarchar(255) NULL,
    strContactPosition nvarchar(255) NULL,
    strCountry nvarchar(255) NULL,
    strCustCode nvarchar(255) NULL,
    strCustCurr nvarchar(255) NULL,
    strCustGroup nvarchar(255) NULL,
    strCustName nvarchar(255) NULL,
    strFaxNo nvarchar(255) NULL,
    strPaymentTerm nvarchar(255) NULL,
    strPhoneNo nvarchar(255) NULL,
    strPostCode nvarchar(255) NULL,
    strState nvarchar(255) NULL,
    strStreet1 nvarchar(255) NULL,
    strStreet2 nvarchar(255) NULL,
    strStreet3 nvarchar(255) NULL,
    strStreet4 nvarchar(255) NULL,
    strUrl nvarchar(255) NULL,
    dtModifiedDate datetime NULL
);
GO

-- A customer's own selling price of an item.
CREATE TABLE CustomerItemInfo (
    intItemID int NULL,
    LocalItemPrice float NULL,
    intCompanyID int NULL,
    intCustID int NULL,
    ItemUOM nvarchar(50) NULL,
    strCustCode nvarchar(255) NULL
);
GO

-- The salespeople a customer is looked after by.
CREATE TABLE SalesPerson (
    intSalesPersonID int IDENTITY(1,1) PRIMARY KEY,
    strSales nvarchar(255) NULL,
    intCompanyID int NULL
);
GO

-- The suppliers clsSupplier writes (XtraFrmSupplier).
CREATE TABLE Chronos_Supplier (
    intSupplierID int IDENTITY(1,1) PRIMARY KEY,
    strSuppCode nvarchar(255) NULL,
    strSuppName nvarchar(255) NULL,
    strSuppGroup nvarchar(255) NULL,
    strSuppCurr nvarchar(255) NULL,
    strStreet1 nvarchar(255) NULL,
    strStreet2 nvarchar(255) NULL,
    strStreet3 nvarchar(255) NULL,
    strStreet4 nvarchar(255) NULL,
    strCity nvarchar(255) NULL,
    strCountry nvarchar(255) NULL,
    strState nvarchar(255) NULL,
    strUrl nvarchar(255) NULL,
    strPhoneNo nvarchar(255) NULL,
    strFaxNo nvarchar(255) NULL,
    strPostCode nvarchar(255) NULL,
    strPaymentTerm nvarchar(255) NULL,
    strContactPerson nvarchar(255) NULL,
    strContactEmail nvarchar(255) NULL,
    strContactPosition nvarchar(255) NULL,
    intStatusID int NULL,
    intCompanyID int NULL,
    ShipCompany nvarchar(255) NULL,
    ShipAddress1 nvarchar(255) NULL,
    ShipAddress2 nvarchar(255) NULL,
    ShipAddress3 nvarchar(255) NULL,
    ShipAddress4 nvarchar(255) NULL,
    ShipCity nvarchar(255) NULL,
    ShipState nvarchar(255) NULL,
    ShipCountry nvarchar(255) NULL,
    ShipPostCode nvarchar(255) NULL,
    ShipPhoneNo nvarchar(255) NULL,
    ShipContactPerson nvarchar(255) NULL,
    SameasAddress nvarchar(255) NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL
);
GO

-- The suppliers as the supplier code checks read them (Common.IsSupplierCodeDuplicate).
CREATE VIEW tbSupplier AS
SELECT intSupplierID AS ID, strSuppCode AS SuppCode, intCompanyID AS CompanyId FROM Chronos_Supplier;
GO

-- A supplier's contact.
CREATE TABLE Chronos_Contact (
    intContactID int IDENTITY(1,1) PRIMARY KEY,
    strSuppCode nvarchar(255) NULL,
    intCompanyID int NULL,
    strContactPerson nvarchar(255) NULL,
    strContactEmail nvarchar(255) NULL,
    strContactPosition nvarchar(255) NULL,
    StrReserveCol1 nvarchar(255) NULL,
    StrReserveCol2 nvarchar(255) NULL,
    StrReserveCol3 nvarchar(255) NULL,
    StrReserveCol4 nvarchar(255) NULL,
    StrReserveCol5 nvarchar(255) NULL,
    StrReserveCol6 nvarchar(255) NULL,
    StrReserveCol7 nvarchar(255) NULL
);
GO

-- Running numbers per screen and key.
CREATE TABLE Chronos_AutoNumber (
    intAutoID int IDENTITY(1,1) PRIMARY KEY,
    intFormID int NULL,
    strKey nvarchar(255) NULL,
    intYear int NULL,
    intCompanyID int NULL
);
GO

-- A supplier's price of an item.
CREATE TABLE ChronosAdditionalPriceList (
    intItemID int NULL,
    fAmount float NULL,
    strSuppCode nvarchar(255) NULL,
    iCurrencyID int NULL,
    strItemUOM nvarchar(255) NULL,
    intCompanyID int NULL,
    IsMain bit NULL
);
GO

-- The items clsItemMaster writes (XtraFrmProduct).
CREATE TABLE ITEM_MASTER_INFO (
    intItemId int IDENTITY(1,1) PRIMARY KEY,
    strItemCode nvarchar(255) NULL,
    strItemUOM nvarchar(255) NULL,
    strItemDesc nvarchar(255) NULL,
    strItemSpec nvarchar(255) NULL,
    strItemGroup nvarchar(255) NULL,
    strItemCategory nvarchar(255) NULL,
    strItemRetrieveType nvarchar(255) NULL,
    SuppItemCode nvarchar(255) NULL,
    btImag bigint NULL,
    intStatus int NULL,
    intShelfLife int NULL,
    strEPC nvarchar(255) NULL,
    intCompanyID int NULL,
    SIItemReorder float NULL,
    dblItemReorderQty float NULL,
    SIItemMinLevel float NULL,
    SIItemMaxLevel float NULL,
    intLeadTime int NULL,
    strItemdimension nvarchar(255) NULL,
    strItemManufacturer nvarchar(255) NULL,
    StrItemType nvarchar(255) NULL,
    IntItemWarranty int NULL,
    StrDefOUTUOM nvarchar(255) NULL,
    bVoid bit NULL,
    dtVoidDate datetime NULL,
    strVoidUser nvarchar(255) NULL
);
GO

-- The units an item is kept in.
CREATE TABLE ITEM_UOM_INFO (
    intItemUOMId int IDENTITY(1,1) PRIMARY KEY,
    strItemCode nvarchar(255) NULL,
    strItemUOM nvarchar(255) NULL,
    intCompanyID int NULL
);
GO

-- The packings an item comes in.
CREATE TABLE ITEM_PACKING_INFO (
    intItemPackingId int IDENTITY(1,1) PRIMARY KEY,
    strItemCode nvarchar(255) NULL,
    intPackId int NULL,
    intCompanyId int NULL
);
GO

-- An item's alternate items.
CREATE TABLE ITEM_alternate_INFO (
    intItemID int NULL,
    strItemCode nvarchar(255) NULL,
    intalternateItemID int NULL,
    intCompanyId int NULL
);
GO

-- Stock per item and unit, which the item save recalculates.
CREATE TABLE INVENTORY_INFO (
    strItemCode nvarchar(255) NULL,
    strUOMX nvarchar(255) NULL,
    dblQty float NULL,
    dblQtyAvailable float NULL,
    dblRsvQty float NULL,
    intCompanyID int NULL
);
GO

-- Stock detail per item and unit.
CREATE TABLE INVENTORY_DETAIL_INFO (
    strItemCode nvarchar(255) NULL,
    strUOMX nvarchar(255) NULL,
    dblQty float NULL,
    intCompanyID int NULL
);
GO

-- Units of measure (clsUOM).
CREATE TABLE tbUOM (
    intUOMID int IDENTITY(1,1) PRIMARY KEY,
    strUOMCode nvarchar(255) NULL,
    strDescription nvarchar(255) NULL,
    intRecordStatus int NULL DEFAULT 0, -- clsUOM.Void adds 128 to it; its insert leaves it out
    intStatusID int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL,
    -- the unit list, its look-ups and checks (Common.LookupUOM, LookupUOMDetail, clsDataChecking): the same unit under their names
    ID AS (intUOMID),
    uom_id AS (intUOMID),
    UOM AS (strUOMCode),
    UOM_Code AS (strUOMCode),
    Description AS (strDescription),
    CompanyID AS (intCompanyID),
    company_id AS (intCompanyID),
    Void AS (CASE WHEN intRecordStatus >= 128 THEN 1 ELSE 0 END),
    active AS (CASE WHEN intRecordStatus >= 128 THEN 0 ELSE 1 END),
    -- the general editor's Modify, Copy and Reuse read the list's row as Code and Desc (XtraFrmGeneralEditor.FormInitAndLoad.vb:45), its save the key (XtraFrmGeneralEditor.Save.vb:310)
    Code AS (strUOMCode),
    [Desc] AS (strDescription),
    [UOM Id] AS (intUOMID)
);
GO

-- Payment terms (clsPaymentTerm).
CREATE TABLE tbPaymentTerm (
    intPaymentTermID int IDENTITY(1,1) PRIMARY KEY,
    strCode nvarchar(255) NULL,
    strDesc nvarchar(255) NULL,
    intStatusID int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL
);
GO

-- Stock transaction types, the operation tasks (clsSrTxnType).
CREATE TABLE tblSrTxnType (
    intSrTxnTypeID int IDENTITY(1,1) PRIMARY KEY,
    strCode nvarchar(255) NULL,
    strDesc nvarchar(255) NULL,
    Deleted bit NULL,
    intStatusID int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL
);
GO

-- Item groups (clsItemGroup).
CREATE TABLE tblItemGroup (
    intItemGroupID int IDENTITY(1,1) PRIMARY KEY,
    strCode nvarchar(255) NULL,
    strDesc nvarchar(255) NULL,
    intStatusID int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL,
    -- the group list and look-ups (Common.LookupItemGroup, GlobalVariable.tbItemGroup; Void sets intStatusID 0)
    item_group_id AS (intItemGroupID),
    item_group_code AS (strCode),
    item_group_desc AS (strDesc),
    company_id AS (intCompanyID),
    active AS (CASE WHEN intStatusID = 0 THEN 0 ELSE 1 END),
    -- the item screen's group box (XtraFrmProduct.LoadLookups)
    xItmID AS (CAST(intItemGroupID AS int)),
    xCode AS (CAST(strCode AS nvarchar(255))),
    xItmName AS (CAST(strDesc AS nvarchar(255))),
    -- the general editor's Modify, Copy and Reuse (XtraFrmGeneralEditor.FormInitAndLoad.vb:45, XtraFrmGeneralEditor.Save.vb:462)
    Code AS (strCode),
    [Desc] AS (strDesc),
    [Item Group ID] AS (intItemGroupID),
    -- the item search's group list (XtraFrmSearchItem.LoadItemGroup: Code and Name)
    Name AS (strDesc)
);
GO

-- Item categories: the v3 table of 40_migration.sql under the names the category list and look-ups
-- (Common.LookupItemCategory, GlobalVariable.tbItemCategory), the item screen's category box and the
-- item search read; the list's Void reads the key under clsItemCategory's name (item_category_id); the general
-- editor's Modify, Copy and Reuse read Desc (the table has no description) and the key (XtraFrmGeneralEditor.FormInitAndLoad.vb:46, XtraFrmGeneralEditor.Save.vb:392).
CREATE VIEW tblItemCategory AS
SELECT id, code, company_id, code AS item_category_code, id AS xCatID, code AS xCode, code AS xCatName,
    code AS Name, id AS item_category_id, CAST(NULL AS nvarchar(255)) AS [Desc], id AS [Item Category ID]
FROM item_category;
GO

-- The packings as the packing list and the packing boxes read them (Common.LookupPacking,
-- LookupPackingByStatus; the general editor's Code, Desc, Pack ID and custom fields): the rows clsPacking writes.
CREATE VIEW tblPacking AS
SELECT PackID, PackCode, PackName, StatusID, CompanyID AS COMPANYID, PackCode AS PACKINGCODE, PackName AS PackingDesc,
    PackCode AS Code, PackName AS [Desc], PackID AS [Pack ID],
    ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5, ReserveCol6, ReserveCol7, ReserveCol8,
    ReserveCol9, ReserveCol10, ReserveCol11, ReserveCol12, ReserveCol13, ReserveCol14, ReserveCol15
FROM Packing;
GO

-- Shipping methods (clsShippingMethod).
CREATE TABLE ShippingMethod (
    intShippingMethodID int IDENTITY(1,1) PRIMARY KEY,
    strCode nvarchar(255) NULL,
    strDesc nvarchar(255) NULL,
    intStatusID int NULL,
    IntCompany int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL,
    -- the shipping-method list and look-ups (Common.LookupShippingMethod, GlobalVariable.tbShippingMethod; Void sets intStatusID 0)
    shipping_method_id AS (intShippingMethodID),
    shipping_method_code AS (strCode),
    shipping_method_desc AS (strDesc),
    active AS (CASE WHEN intStatusID = 0 THEN 0 ELSE 1 END),
    created_date AS (CAST(NULL AS datetime)),
    created_by AS (CAST(NULL AS nvarchar(50))),
    updated_date AS (CAST(NULL AS datetime)),
    updated_by AS (CAST(NULL AS nvarchar(50))),
    company_id AS (IntCompany)
);
GO

-- Shipping terms (clsShippingTerm).
CREATE TABLE tbShippingTerm (
    ShippingTermID int IDENTITY(1,1) PRIMARY KEY,
    ShippingTermCode nvarchar(255) NULL,
    ShippingTermDescription nvarchar(255) NULL,
    ShippingTermVoid bit NULL,
    StatusID int NULL,
    IntCompany int NULL,
    ReserveCol1 nvarchar(255) NULL,
    ReserveCol2 nvarchar(255) NULL,
    ReserveCol3 nvarchar(255) NULL,
    ReserveCol4 nvarchar(255) NULL,
    ReserveCol5 nvarchar(255) NULL,
    ReserveCol6 nvarchar(255) NULL,
    ReserveCol7 nvarchar(255) NULL,
    ReserveCol8 nvarchar(255) NULL,
    ReserveCol9 nvarchar(255) NULL,
    ReserveCol10 nvarchar(255) NULL,
    ReserveCol11 nvarchar(255) NULL,
    ReserveCol12 nvarchar(255) NULL,
    ReserveCol13 nvarchar(255) NULL,
    ReserveCol14 nvarchar(255) NULL,
    ReserveCol15 nvarchar(255) NULL,
    -- the shipping-term list and look-ups (Common.LookupShippingTerm, GlobalVariable.tbShippingTerm; Void sets ShippingTermVoid 1)
    shipping_term_id AS (ShippingTermID),
    shipping_term_code AS (ShippingTermCode),
    shipping_term_desc AS (ShippingTermDescription),
    active AS (CASE WHEN ShippingTermVoid = 1 THEN 0 ELSE 1 END),
    created_date AS (CAST(NULL AS datetime)),
    created_by AS (CAST(NULL AS nvarchar(50))),
    updated_date AS (CAST(NULL AS datetime)),
    updated_by AS (CAST(NULL AS nvarchar(50))),
    company_id AS (IntCompany)
);
GO

-- Tax schemes (clsTaxScheme).
CREATE TABLE TaxScheme (
    intTaxSchemeID int IDENTITY(1,1) PRIMARY KEY,
    strTaxCode nvarchar(255) NULL,
    strTaxDesc nvarchar(255) NULL,
    dblValue float NULL,
    StrValueType nvarchar(255) NULL,
    intStatusID int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL
);
GO

-- The tax schemes as the tax scheme screen's code and description checks read them.
CREATE VIEW TAX_SCHEME AS
SELECT intTaxSchemeID AS IntID, strTaxCode AS IntCode, strTaxDesc AS StrDescription, intCompanyID AS IntCompanyID FROM TaxScheme;
GO

-- Cost centres (clsCostCenter).
CREATE TABLE CostCenter (
    CostCenterID int IDENTITY(1,1) PRIMARY KEY,
    CostCenterCode float NULL,
    Department nvarchar(255) NULL,
    CostIN float NULL,
    CostOut float NULL,
    StatusID int NULL,
    sCompanyId int NULL,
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
    dtReserveCol11 nvarchar(50) NULL,
    dtReserveCol12 nvarchar(50) NULL,
    StrReserveCol13 nvarchar(255) NULL,
    StrReserveCol14 nvarchar(255) NULL,
    StrReserveCol15 nvarchar(255) NULL
);
GO

-- Exchange rates (clsCurrency).
CREATE TABLE tbCurrencyConvert (
    intCurrencyConvertID int IDENTITY(1,1) PRIMARY KEY,
    strFromCurrency nvarchar(255) NULL,
    strToCurrency nvarchar(255) NULL,
    dblConvertRatio float NULL,
    dtFromDate datetime NULL,
    dtToDate datetime NULL,
    intCompanyID int NULL
);
GO

-- Companies (clsCompanyProfile).
CREATE TABLE tblCompany (
    intCompanyID int IDENTITY(1,1) PRIMARY KEY,
    StrCompanyCode nvarchar(255) NULL,
    StrCompanyName nvarchar(255) NULL,
    StrStreet1 nvarchar(255) NULL,
    StrStreet2 nvarchar(255) NULL,
    StrStreet3 nvarchar(255) NULL,
    StrStreet4 nvarchar(255) NULL,
    StrCity nvarchar(255) NULL,
    StrState nvarchar(255) NULL,
    StrPostCode nvarchar(255) NULL,
    StrCountry nvarchar(255) NULL,
    StrPhoneNo nvarchar(255) NULL,
    StrFaxNo nvarchar(255) NULL,
    StrCompanyURL nvarchar(255) NULL,
    StrContactPerson nvarchar(255) NULL,
    StrContactEmail nvarchar(255) NULL,
    StrContactPosition nvarchar(255) NULL,
    btImag bigint NULL,
    -- the login's company list (Common.LookupCompany): the same company under its names there
    CompanyID AS (intCompanyID),
    Code AS (StrCompanyCode),
    Desc_1 AS (StrCompanyName),
    Desc_2 nvarchar(255) NULL,
    Desc_3 nvarchar(255) NULL,
    Desc_4 nvarchar(255) NULL,
    -- the company profile's fields (XtraFrmCompanyProfile.LoadStateCountryList reads SELECT * under these names)
    Address1 AS (StrStreet1), Address2 AS (StrStreet2), Address3 AS (StrStreet3), Address4 AS (StrStreet4),
    City AS (StrCity), State AS (StrState), Country AS (StrCountry), PostCode AS (StrPostCode),
    PhoneNo1 AS (StrPhoneNo), FaxNo1 AS (StrFaxNo), ContactPerson AS (StrContactPerson), Email AS (StrContactEmail),
    Position AS (StrContactPosition), CompanyURL AS (StrCompanyURL), Note AS (NULLIF(btImag, 0)), RecGUID AS (btImag)
);
GO

-- The voided companies, the void tab of the company list (Common.LookupCompany).
CREATE TABLE tblCompanyStatus (
    CompanyStatus int NULL,
    Code nvarchar(255) NULL,
    Desc_1 nvarchar(255) NULL,
    Desc_2 nvarchar(255) NULL,
    Desc_3 nvarchar(255) NULL,
    Desc_4 nvarchar(255) NULL
);
GO

-- The company under the names the login's company lookup and the documents' heading read
-- (Common.getCompanyID, getCompanyInfo, getCompanyLogo).
CREATE VIEW CompanyDetails AS
SELECT intCompanyID AS Company_ID, StrCompanyName AS Company, StrCompanyCode AS Company_Code,
    StrStreet1 AS Address1, StrStreet2 AS Address2, StrStreet3 AS Address3, StrStreet4 AS Address4,
    StrPostCode AS Postcode, StrCity AS City, StrState AS State, StrCountry AS Country,
    StrPhoneNo AS Company_phone_no, StrFaxNo AS Company_fax_no, StrContactEmail AS Company_email,
    btImag AS Company_Logo
FROM tblCompany;
GO

-- The company as the login, the main window and the documents' heading read its profile
-- (Common.LookupCompanyProfile, by ID).
CREATE VIEW tbCompany AS
SELECT intCompanyID AS ID, StrCompanyName AS Name, StrCompanyCode AS CompanyNo, StrContactPerson AS ContactPerson,
    StrPhoneNo AS TelNo, CAST(NULL AS nvarchar(50)) AS TelNo2, StrFaxNo AS FaxNo, StrStreet1 AS DisplayAddress,
    StrStreet2 AS Address2, StrStreet3 AS Address3, StrStreet4 AS Address4, StrPostCode AS Postal, StrCity AS City,
    StrState AS State, StrCountry AS Region
FROM tblCompany;
GO

-- The company under the names the company profile's duplicate checks read (XtraFrmCompanyProfile).
CREATE VIEW TBLCOMPANYPROFILE AS
SELECT intCompanyID AS COMPANY_ID, StrCompanyCode AS COMPANY_CODE, StrCompanyName AS COMPANY_NAME
FROM tblCompany;
GO

-- The company's own customer/supplier record (clsCompanyProfile).
CREATE TABLE tblCustomerSupplier (
    intCompanyBranchID int NULL,
    intUserID int NULL,
    StrShortName nvarchar(255) NULL,
    StrName nvarchar(255) NULL,
    EnumType int NULL,
    EnumStatus int NULL,
    IntClassID int NULL,
    LngARAPAccountID bigint NULL,
    StrAddressStreet1 nvarchar(255) NULL,
    StrAddressStreet2 nvarchar(255) NULL,
    StrAddressStreet3 nvarchar(255) NULL,
    StrAddressStreet4 nvarchar(255) NULL,
    StrAddressStreet5 nvarchar(255) NULL,
    StrAddressCity nvarchar(255) NULL,
    StrAddressState nvarchar(255) NULL,
    StrAddressPostCode nvarchar(255) NULL,
    StrAddressCountry nvarchar(255) NULL,
    StrBIRDTIN nvarchar(255) NULL,
    StrContactPerson nvarchar(255) NULL,
    StrContactPersonEmail nvarchar(255) NULL,
    StrContactPersonMobile nvarchar(255) NULL,
    StrEmail nvarchar(255) NULL,
    StrOfficeFax nvarchar(255) NULL,
    StrOfficeTel1 nvarchar(255) NULL,
    StrOfficeTel2 nvarchar(255) NULL,
    StrRegistrationNo nvarchar(255) NULL,
    StrWebPage nvarchar(255) NULL,
    dtmLastUpdateBy datetime NULL,
    strLastUpdateStatus nvarchar(255) NULL
);
GO

-- The company's bank (clsCompanyProfile).
CREATE TABLE tblBank (
    intCompanyBranchID int NULL,
    intUserID int NULL,
    StrBankName nvarchar(255) NULL,
    StrBankAcctNo nvarchar(255) NULL,
    StrBranchName nvarchar(255) NULL,
    StrBranchAddress1 nvarchar(255) NULL,
    StrBranchAddress2 nvarchar(255) NULL,
    StrBranchAddress3 nvarchar(255) NULL,
    StrBranchAddress4 nvarchar(255) NULL,
    StrBranchCity nvarchar(255) NULL,
    StrBranchState nvarchar(255) NULL,
    StrBranchPostCode nvarchar(255) NULL,
    StrBranchCountry nvarchar(255) NULL,
    StrBranchPhoneNo nvarchar(255) NULL,
    StrBranchFaxNo nvarchar(255) NULL,
    LngCOAAccountID bigint NULL,
    enumPayType int NULL,
    enumStatus int NULL,
    dtmLastUpdateBy datetime NULL,
    strLastUpdateStatus nvarchar(255) NULL
);
GO

-- Purchase prices (clsItemPrice).
CREATE TABLE tblPurchasePrice (
    Idx int IDENTITY(1,1) PRIMARY KEY,
    Cost1 float NULL,
    Cost2 float NULL,
    Cost3 float NULL,
    Cost4 float NULL,
    Cost5 float NULL,
    CurrCost1 float NULL,
    CurrCost2 float NULL,
    CurrCost3 float NULL,
    CurrCost4 float NULL,
    CurrCost5 float NULL
);
GO

-- Selling prices (clsItemPrice).
CREATE TABLE tblItemPrice (
    Idx int IDENTITY(1,1) PRIMARY KEY,
    Cost6 float NULL,
    Cost7 float NULL,
    Cost8 float NULL,
    Cost9 float NULL,
    Cost10 float NULL,
    CurrCost6 float NULL,
    CurrCost7 float NULL,
    CurrCost8 float NULL,
    CurrCost9 float NULL,
    CurrCost10 float NULL
);
GO

-- The location map tabs: drawing, company, position and name (clsLocation.InsertLocationMap).
CREATE TABLE tbllocationmap (
    lngdrawingID bigint NULL,
    intComID int NULL,
    intSeq int NULL,
    strDrawName nvarchar(255) NULL
);
GO

-- A saved location map drawing (PCanvas.Serialize); XtraUserCtrlLocationMap reads it back by DrawingID.
CREATE TABLE Drawing (
    DrawingID bigint IDENTITY(1,1) PRIMARY KEY,
    DrawingImage varbinary(max) NULL
);
GO

-- Item pictures (clsPublic.SavePhotoData).
CREATE TABLE tblImage (
    ImgID bigint IDENTITY(1,1) PRIMARY KEY,
    ImgData varbinary(max) NULL
);
GO

-- Locations (clsLocation.InsertLocation).
CREATE TABLE nDownLoad_Location (
    strLocationCode nvarchar(255) NULL,
    strLocationDesc nvarchar(255) NULL,
    strLocationType nvarchar(255) NULL,
    strRackName nvarchar(255) NULL,
    strArea nvarchar(255) NULL,
    intlctItemLimit int NULL,
    SerialNoLimit int NULL,
    SpaceLimit int NULL,
    intStatus int NULL,
    strRackLevelName nvarchar(255) NULL,
    strRackPosName nvarchar(255) NULL,
    intPostLevel int NULL,
    intPostCol int NULL,
    LocColor int NULL
);
GO

-- The customers as the customer list and the sales screens' look-ups read them (Common.LookupCustomer,
-- GlobalVariable.tbCustomer): the rows clsCustomer writes; a voided customer (intStatusID -10) is not active.
CREATE VIEW tbCustomer AS
SELECT intCustID AS customer_id, strCustCode AS customer_code, strCustName AS customer_name,
    CAST(NULL AS nvarchar(50)) AS tax_identity_no, CAST(NULL AS nvarchar(50)) AS tax_reg_no,
    CAST(NULL AS nvarchar(50)) AS identity_card_type, CAST(NULL AS nvarchar(50)) AS identity_card_no,
    CAST(NULL AS nvarchar(50)) AS passport_no, CAST(NULL AS nvarchar(50)) AS brn,
    CAST(NULL AS datetime) AS sst_reg_date, CAST(NULL AS datetime) AS tax_reg_date,
    strContactPerson AS contact_person, CAST(NULL AS int) AS address_id,
    strPhoneNo AS phone_no_1_contact, CAST(NULL AS nvarchar(50)) AS phone_no_2_contact,
    strFaxNo AS fax_no_1_contact, CAST(NULL AS nvarchar(50)) AS fax_no_2_contact, strContactEmail AS email,
    CAST(NULL AS int) AS address_id_delivery1, ShipPhoneNo AS phone_no_1_delivery1,
    CAST(NULL AS nvarchar(50)) AS phone_no_2_delivery1, CAST(NULL AS nvarchar(50)) AS fax_no_1_delivery1,
    CAST(NULL AS nvarchar(50)) AS fax_no_2_delivery1, CAST(NULL AS nvarchar(50)) AS email_delivery1,
    CAST(NULL AS int) AS address_id_delivery2, CAST(NULL AS nvarchar(50)) AS phone_no_1_delivery2,
    CAST(NULL AS nvarchar(50)) AS phone_no_2_delivery2, CAST(NULL AS nvarchar(50)) AS fax_no_1_delivery2,
    CAST(NULL AS nvarchar(50)) AS fax_no_2_delivery2, CAST(NULL AS nvarchar(50)) AS email_delivery2,
    CAST(NULL AS datetime) AS future_date, CASE WHEN intStatusID = -10 THEN 0 ELSE 1 END AS active,
    CAST(NULL AS nvarchar(50)) AS purchaser_bussiness_entity, CAST(NULL AS datetime) AS created_date,
    CAST(NULL AS nvarchar(50)) AS created_by, dtModifiedDate AS updated_date, CAST(NULL AS nvarchar(50)) AS updated_by,
    intCompanyID AS company_id,
    -- the customer screen's names for the customer it edits (XtraFrmCustomer.InitializeData, GetCustInformation, the save's intCustID)
    -- and for the code check of its save (Common.IsCustomerCodeDuplicate)
    intCustID, intCustID AS CustomerID, intCustID AS ID, strCustCode AS CustCode, intCompanyID AS CompanyId, strCustCode AS Cu_Code, strCustName AS Cu_Edesc,
    strStreet1 AS Address1, strStreet2 AS Address2, strStreet3 AS Address3, strStreet4 AS Address4, strCity AS City,
    strState AS Region, strCustGroup AS Class, strPaymentTerm AS [Payment Terms], strCustCurr AS Currency, strUrl AS WebSite,
    strCountry AS Country, strPostCode AS ZIPCode, strPhoneNo AS Telephone, strFaxNo AS Fax, strContactPerson AS Attention,
    strContactEmail AS EmailAddress, strContactPosition AS Title, SalesPerson AS SalesPersonID,
    StrReserveCol1 AS ReservedField1, StrReserveCol2 AS ReservedField2, StrReserveCol3 AS ReservedField3,
    StrReserveCol4 AS ReservedField4, StrReserveCol5 AS ReservedField5, StrReserveCol6 AS ReservedField6,
    StrReserveCol7 AS ReservedField7, StrReserveCol8 AS ReservedField8, bReserveCol9 AS ReservedField9,
    bReserveCol10 AS ReservedField10, dtReserveCol11 AS ReservedField11, dtReserveCol12 AS ReservedField12,
    StrReserveCol13 AS ReservedField13, StrReserveCol14 AS ReservedField14, StrReserveCol15 AS ReservedField15,
    SameAsAddress AS IsShipCompSameAsCompAddress, ShipAddress1, ShipAddress2, ShipAddress3, ShipAddress4, ShipCity,
    ShipCompany AS ShipCompName, ShipCountry, ShipContactPerson AS ShipPerson, ShipPhoneNo, ShipState, ShipPostCode AS ShipZipCode
FROM CustomerInfo;
GO

-- A customer's contact as the customer screen's detail look-up reads it with the customer (Common.LookupCustomerDetail,
-- GlobalVariable.tbCustomerContact).
CREATE VIEW customer_contact AS
SELECT intCustID AS customer_id, strContactPerson AS contact_person, strContactPosition AS position,
    strPhoneNo AS phone_no, strFaxNo AS fax_no, strContactEmail AS email
FROM CustomerInfo;
GO

-- The customers under the name the edition's customer count, the debtor pick list and the packing
-- list's join read them (Common.GetCustomerCount, Common.PaymentDriverAndCountLookups, clsNewSalesPack.DebtorTBL).
CREATE VIEW Debtor AS
SELECT strCustCode AS Debtor_Code, strCustName AS Debtor_name, intCompanyID AS Company_Code,
    CAST(NULL AS int) AS Salesman_ID, strCustCode AS CustomerCode, strCustName AS CompanyName
FROM CustomerInfo
WHERE intStatusID IS NULL OR intStatusID <> -10;
GO

-- The currencies the currency boxes list (Common.LookupCurrency) and their status rows.
CREATE TABLE tblCurrency (
    CurrencyID int IDENTITY(1,1) PRIMARY KEY,
    Code nvarchar(50) NULL,
    DESC_1 nvarchar(255) NULL,
    DESC_2 nvarchar(255) NULL,
    Blank_1 nvarchar(255) NULL,
    CompanyID int NULL,
    -- the names the purchase screens read (94_purchasing.sql)
    CurrencyCode nvarchar(10) NULL,
    Blank_2 nvarchar(100) NULL
);
GO

-- Currencies typed in but not yet set up, listed after tblCurrency's by the currency rate
-- dialog (Common.LookupCurrencyConvert).
CREATE TABLE tblCurrency_temp (
    desc_1 nvarchar(255) NULL,
    blank_1 nvarchar(255) NULL,
    Desc_2 nvarchar(255) NULL,
    Blank_2 nvarchar(100) NULL
);
GO

CREATE TABLE tblCurrencyStatus (
    CurrencyStatus int NULL,
    Code nvarchar(50) NULL,
    DESC_1 nvarchar(255) NULL,
    DESC_2 nvarchar(255) NULL,
    Blank_1 nvarchar(255) NULL
);
GO

-- Customer groups (the customer's group box, Common.LookupCustomerGroup).
CREATE TABLE T_CustomerGroup (
    Code nvarchar(50) NULL,
    GroupCode nvarchar(50) NULL,
    Description nvarchar(255) NULL,
    CompanyID int NULL
);
GO

-- Supplier groups (the supplier's group box, Common.LookupSupplierGroup), as T_CustomerGroup.
CREATE TABLE T_SupplierGroup (
    Code nvarchar(50) NULL,
    GroupCode nvarchar(50) NULL,
    Description nvarchar(255) NULL,
    CompanyID int NULL
);
GO

-- The salespeople as the sales-in-charge box lists them (Common.LookupSalesInCharge): the ones the
-- customer save adds to SalesPerson.
CREATE VIEW T_Staff AS
SELECT strSales AS Id, strSales AS StaffCode, strSales AS Description, strSales AS Initial, intCompanyID AS CompanyID,
    1 AS IsCurrentSaleStaff
FROM SalesPerson;
GO

-- The payment terms as the payment-term boxes list them (Common.LookupPaymentTerm): the ones
-- clsPaymentTerm writes, keyed by text (the boxes put an empty key first); a voided term
-- (intStatusID 3, as clsPaymentTerm.Void writes it) is listed among the status rows.
CREATE VIEW tblPaymentTerm AS
SELECT CAST(intPaymentTermID AS nvarchar(20)) AS PaymentTermID, strCode AS Code, strDesc AS Desc_1,
    CAST(NULL AS nvarchar(255)) AS Desc_2, CAST(NULL AS nvarchar(255)) AS DESC_3, intCompanyID AS CompanyID
FROM tbPaymentTerm
WHERE intStatusID IS NULL OR intStatusID <> 3;
GO

CREATE VIEW tblPaymentTermStatus AS
SELECT CAST(intPaymentTermID AS nvarchar(20)) AS PaymentTermsStatus, CAST(intPaymentTermID AS nvarchar(20)) AS PaymentTermID, strCode AS Code, strDesc AS Desc_1,
    CAST(NULL AS nvarchar(255)) AS Desc_2, CAST(NULL AS nvarchar(255)) AS DESC_3, intCompanyID AS CompanyID
FROM tbPaymentTerm
WHERE intStatusID = 3;
GO

-- The captions the customer screen gives its reserve fields (clsCustomInfoOp, one row per field).
CREATE TABLE CUSTOMER_SETUP (
    ReserveCol nvarchar(50) NULL,
    Name nvarchar(255) NULL,
    userID nvarchar(50) NULL,
    companyID int NULL
);
GO

-- The item screen's custom fields (clsCustomInfoOp with DocumentTypeList.Product), as CUSTOMER_SETUP.
CREATE TABLE PRODUCT_SETUP (
    ReserveCol nvarchar(50) NULL,
    Name nvarchar(255) NULL,
    userID nvarchar(50) NULL,
    companyID int NULL
);
GO

-- The supplier, tax scheme and cost centre screens' custom fields (clsCustomInfoOp), as CUSTOMER_SETUP.
CREATE TABLE SUPPLIER_SETUP (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
CREATE TABLE TAX_SCHEME_SETUP (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
CREATE TABLE K_REPORT (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
-- The lookup-list editor's custom fields (XtraFrmGeneralEditor.CustomInfoOperation), as CUSTOMER_SETUP.
CREATE TABLE Pack (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
CREATE TABLE PaymentTerm (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
CREATE TABLE SrTxnType (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO
CREATE TABLE ShippingTerm (ReserveCol nvarchar(50) NULL, Name nvarchar(255) NULL, userID nvarchar(50) NULL, companyID int NULL);
GO

-- The exchange rates as the day's rate is read (Common.getTodayCurrencyRate): the ones clsCurrency
-- writes, each from the date it starts.
CREATE VIEW CurrencyRateMaster AS
SELECT strFromCurrency AS from_currency, strToCurrency AS to_currency, dblConvertRatio AS exchange_rate,
    dtFromDate AS real_exchange_date, dtToDate AS end_date, intCompanyID AS company_id
FROM tbCurrencyConvert;
GO

-- The columns the customer save checks under dbo.Customer (clsCustomer.Save: the code check after
-- its insert; the item sell prices read their customer from CustomerInfo).
ALTER TABLE customer ADD strCustCode nvarchar(255) NULL, intCompanyID int NULL;
GO

-- The items as the item list reads them (Common.LookupItem, columns by position: key, code, name,
-- unit, category code and name, group code and name, average, highest and lowest price): the ones
-- clsItemMaster writes; a voided item (bVoid) is not active.
CREATE VIEW tblCompanyItem AS
SELECT intItemId AS productid, strItemCode AS ITEMCODE, strItemDesc AS ITEMDESCRIPTION, strItemUOM AS UOM,
    strItemCategory AS CATEGORYCODE, strItemCategory AS CATEGORY, strItemGroup AS GROUPCODE, strItemGroup AS ITEMGROUP,
    CAST(NULL AS float) AS AVGPRICE, CAST(NULL AS float) AS MAXPRICE, CAST(NULL AS float) AS MINPRICE,
    CASE WHEN bVoid = 1 THEN 'N' ELSE 'A' END AS RECORDSTATUS, intCompanyID AS CompanyID,
    -- the names the warehouse screens' item boxes read (60_warehouse.sql's view of the same rows)
    intItemId AS ID, strEPC AS EPC, strItemCode AS item_c, strItemDesc AS item_name, strItemCategory AS cat_c,
    strItemGroup AS grp_c, strItemUOM AS stock_unit, strItemUOM AS conv_unit, StrDefOUTUOM AS selling_unit,
    intItemId AS ITEMPK, strItemCode AS ITEMDESC, strItemManufacturer AS PRINCIPAL, StrItemType AS ITEM_TYPE,
    strItemCode AS ITEM_DESC, strItemManufacturer AS PRINCIPAL_NAME,
    -- the names the item screen reads from the list's row (XtraFrmProduct.LoadUOM; ITEM_DESC above is the
    -- warehouse boxes' code, so the screen reads the description as ITEMDESCRIPTION)
    strItemCode AS item_code, strItemSpec AS item_spec, strItemCategory AS item_cat, strItemGroup AS item_group,
    -- who voided the item and when (clsItemMaster.Void), as the list's Void fills them in its void tab
    strVoidUser AS RejectedBy, dtVoidDate AS RejectedDate
FROM ITEM_MASTER_INFO;
GO

-- The items under the name the edition's item count reads them (Common.GetItemCount) and the
-- opening-inventory import checks each sheet row against (Common.IsValidItemCode), and the order's item
-- pick reads with its unit and latest price (clsNewPurchaseOrder.GetPOItemInfobyItemCode; no save keeps one).
CREATE VIEW Item AS
SELECT strItemCode AS Item_Code, intCompanyID AS Company_Code, 'True' AS Normal_Stock, 'False' AS Non_Stock,
    strItemCode AS ItemCode, intCompanyID AS CompanyID, 1 AS IsActive, strItemUOM AS UOM, CAST(NULL AS float) AS LatestItemPrice
FROM ITEM_MASTER_INFO
WHERE bVoid IS NULL OR bVoid = 0;
GO

-- The items as the item search reads them (Common.LookupItembyKeyword, LookupItembyGroupAndCategory;
-- XtraFrmSearchItem lists Code and Name): the ones clsItemMaster writes, TypeID being the item's type
-- as the item screen writes it (StrItemType: MERCHANDISE, SERVICE, CHARGES).
CREATE VIEW T_Item AS
SELECT intCompanyID AS CompanyID, strItemCode AS ItemCode, strItemDesc AS ItemDescription, StrItemType AS TypeID,
    strItemCode AS Code, strItemDesc AS Name
FROM ITEM_MASTER_INFO
WHERE bVoid IS NULL OR bVoid = 0;
GO

CREATE VIEW TSRItem AS
SELECT intCompanyID AS CompanyID, strItemCategory AS CategoryCode, strItemGroup AS GroupCode,
    strItemCode AS Code, strItemDesc AS Name, StrItemType AS TypeID
FROM ITEM_MASTER_INFO
WHERE bVoid IS NULL OR bVoid = 0;
GO

-- The item types and their groups (Code INV, NI, SI: ItemType Inventory, NonInventoryItems, Services)
-- the item search filters on: an item's type is the item screen's text (StrItemType above: its list
-- MERCHANDISE, SERVICE, CHARGES), merchandise the stocked kind, a service the kind goods receiving
-- takes from the services search.
CREATE TABLE T_ItemType (
    ItemTypeID nvarchar(255) NULL,
    GroupID int NULL
);
GO
INSERT INTO T_ItemType (ItemTypeID, GroupID) VALUES ('MERCHANDISE', 1);
INSERT INTO T_ItemType (ItemTypeID, GroupID) VALUES ('CHARGES', 2);
INSERT INTO T_ItemType (ItemTypeID, GroupID) VALUES ('SERVICE', 3);
GO

CREATE TABLE T_ItemTypeGroup (
    GroupID int NULL,
    Code nvarchar(50) NULL
);
GO
INSERT INTO T_ItemTypeGroup (GroupID, Code) VALUES (1, 'INV');
INSERT INTO T_ItemTypeGroup (GroupID, Code) VALUES (2, 'NI');
INSERT INTO T_ItemTypeGroup (GroupID, Code) VALUES (3, 'SI');
GO

-- The locations as the location screen lists them (Common.LookupLocation, LookupLocationFixedItem):
-- the ones clsLocation.InsertLocation writes; an active location has status 1.
CREATE VIEW tblLocation AS
SELECT strLocationCode AS locID, strLocationCode AS locName, strLocationCode AS locCode,
    strLocationDesc AS locDescription, strLocationType AS locType, strRackName AS RACK_CD,
    strLocationCode AS LOCATION_CD, strRackPosName AS locRowID, intPostCol AS locColumnID,
    intPostLevel, intlctItemLimit, LocColor AS intColor, strLocationCode AS LOCATIONCODE,
    CASE WHEN intStatus IS NULL THEN 1 ELSE intStatus END AS RECORDSTATUS, CAST(NULL AS int) AS COMPANYID
FROM nDownLoad_Location;
GO
