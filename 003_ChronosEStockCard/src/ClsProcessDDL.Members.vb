''' <summary>
''' The schema version, tables, columns and statements RunDDL works with. The version row of
''' LEStockCardType tells which schema a database has; every statement checks that its table or
''' column is still missing (or present), so a step that already ran changes nothing.
''' </summary>
Partial Public Class ClsProcessDDL

    ''' <summary>Schema version this program brings a database up to (Database/80_admin.sql stores it in a new database).</summary>
    Private Const gstrVersion As String = "3.0.0"

    ''' <summary>Seconds the language script may run.</summary>
    Private ReadOnly Property gintTimeOutDefault As Integer
        Get
            ' Read from g_CommandTimeout on each use, so a later change to that global applies to
            ' the next script run.
            Return g_CommandTimeout
        End Get
    End Property

    ' Tables and their columns.
    Private Const STR_TAB_CardType As String = "LEStockCardType"
    ''' <summary>
    ''' Column names are kept per table. CardTypeID and CardViewID recur below because several
    ''' tables use the same names.
    ''' </summary>
    Private Const STR_TAB_CardType_FLD_ID As String = "CardTypeID"
    Private Const STR_TAB_CardType_FLD_StockCardName As String = "StockCardName"
    Private Const STR_TAB_CardType_FLD_GoodsVATPer As String = "GoodsVATPer"
    Private Const STR_TAB_CardType_FLD_ServVATPer As String = "ServVATPer"
    Private Const STR_TAB_CardType_FLD_ISGENSALEANDDIS As String = "IsGenSaleAndDis"
    Private Const STR_TAB_CardType_FLD_CARDVIEWNAME As String = "CardViewName"
    ''' <summary>
    ''' This table is created by SQLDDLCreateTableTB_GP_CARDTYPE_VIEWCOLS, which has no existence
    ''' check of its own.
    ''' </summary>
    Private Const STR_TAB_CardType_VIEWCOLS As String = "TB_GP_CARDTYPE_VIEWCOLS"
    Private Const STR_TAB_CT_VIEW As String = "TB_GP_CARDTYPE_VIEW"
    Private Const STR_TAB_CT_VIEW_FLD_CARDTYPEID As String = "CardTypeID"
    Private Const STR_TAB_CT_VIEW_FLD_CARDVIEWID As String = "CardViewID"
    Private Const STR_TAB_LNSTOCK_CODE_VIEW As String = "TB_GP_LNSTOCK_CODE_VIEW"
    Private Const STR_TAB_LNSTOCK_CODE_VIEW_FLD_CARDTYPEID As String = "CardTypeID"
    Private Const STR_TAB_LNSTOCK_CODE_VIEW_FLD_CARDVIEWID As String = "CardViewID"
    ''' <summary>
    ''' DeptCode is the column that SQLDDLAddNewColumnLnStockCodeView adds.
    ''' </summary>
    Private Const STR_TAB_LNSTOCK_CODE_VIEW_FLD_DEPTCODE As String = "DeptCode"
    Private Const STR_TAB_GROUP As String = "TB_GP_GROUP"
    Private Const STR_TAB_GROUP_FLD_CARDTYPE As String = "CardType"
    Private Const STR_TAB_USER_GROUP As String = "UserGroup"
    Private Const STR_TAB_USER_GROUP_FLD_ISALLOWEDITPRICE As String = "IsAllowEditPrice"
    Private Const STR_TAB_USER_GROUP_FLD_ISDONTNEEDAPPROVAL As String = "IsDontNeedApproval"
    Private Const STR_TAB_USER_GROUP_FLD_ISCANDELETEEARLIERCARD As String = "IsCanDeleteEarlierCard"
    Private Const STR_TAB_USER_GROUP_FLD_ISCANDELETELATERCARD As String = "IsCanDeleteLaterCard"
    ''' <summary>
    ''' CanChangePrice is the column that SQLDDLAddNewColumnChangePriceRule adds, unlike the four
    ''' UserGroup flags above, which are filled by the InitialData statements.
    ''' </summary>
    Private Const STR_TAB_USER_GROUP_FLD_CAN_CHANGEPRICE As String = "CanChangePrice"
    Private Const STR_TAB_SALE_TYPE As String = "TB_GP_SALE_TYPE"
    Private Const STR_TAB_SALE_TYPE_FLD_CODE As String = "SaleTypeCode"
    Private Const STR_TAB_ALLOW_SALE_TYPE As String = "TB_GP_ALLOW_SALE_TYPE"
    ''' <summary>
    ''' This has the same column name as the sale type table, SaleTypeCode.
    ''' </summary>
    Private Const STR_TAB_ALLOW_SALE_TYPE_FLD_CODE As String = "SaleTypeCode"
    Private Const STR_TAB_GOODS As String = "TB_GP_GOODS"
    Private Const STR_TAB_GOODS_FLD_GOODS_ISVAT As String = "GoodsIsVat"
    Private Const STR_TAB_GOODS_FLD_GOODS_ISVATINCLUDED As String = "GoodsIsVatIncluded"
    Private Const STR_TAB_GP_DEBTOR As String = "TB_GP_DEBTOR"
    Private Const STR_TAB_STORECODE As String = "TB_GP_STORECODE"
    Private Const STR_TAB_STORECODE_FLD_GOODSCODE As String = "GoodsCode"
    Private Const STR_TAB_STORECODE_FLD_INCOME_CODE As String = "IncomeCode"
    Private Const STR_TAB_STORECODE_FLD_LOANCODE As String = "LoanCode"
    Private Const STR_TAB_STORECODE_FLD_PAYABLECODE As String = "PayableCode"
    Private Const STR_TAB_STOCK As String = "TB_ST_CARD"
    Private Const STR_TAB_STOCK_FLD_GOODSTRANSACTION As String = "GoodsTransaction"
    Private Const STR_TAB_STCARD_PRCCold As String = "TB_ST_CARD_PRC_COLD"
    Private Const STR_TAB_STCARD_SCRAP As String = "TB_ST_CARD_SCRAP"

    ' The version table: one row per schema version reached, the newest last.
    Private Const SQLDDLCreateTableLEStockCardType As String = "CREATE TABLE LEStockCardType (RowID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Version nvarchar(50) NOT NULL, UpdateDate datetime NOT NULL DEFAULT GETDATE())"
    ''' <summary>The caller appends the version and "')".</summary>
    Private Const SQLDDLInsertDataType As String = "INSERT INTO LEStockCardType (Version) VALUES ('"
    ''' <summary>
    ''' RowID is an identity that only grows, so the highest RowID is the latest version reached. An
    ''' empty table returns no row.
    ''' </summary>
    Private Const SQLDDLTableStockCardTypeGetCurrentVersion As String = "SELECT TOP 1 Version FROM LEStockCardType ORDER BY RowID DESC"

    ' Upgrade steps.
    Private Const SQLDDLAddColumnTB_ST_CARD_VAT As String = "IF OBJECT_ID('TB_ST_CARD') IS NOT NULL AND COL_LENGTH('TB_ST_CARD', 'VAT') IS NULL ALTER TABLE TB_ST_CARD ADD VAT decimal(12,2) NULL"
    ''' <summary>
    ''' COL_LENGTH is NULL both when the table and when the column is missing, so this step is
    ''' skipped on databases without TB_ST_CARD and repeats harmlessly. The next three statements
    ''' follow the same pattern.
    ''' </summary>
    Private Const SQLDDLAlterColumn As String = "IF COL_LENGTH('TB_ST_CARD', 'Remark') IS NOT NULL ALTER TABLE TB_ST_CARD ALTER COLUMN Remark nvarchar(500) NULL"
    Private Const SQLDDLAlterColumn_TPC As String = "IF COL_LENGTH('TB_ST_CARD_PRC_COLD', 'Remark') IS NOT NULL ALTER TABLE TB_ST_CARD_PRC_COLD ALTER COLUMN Remark nvarchar(500) NULL"
    Private Const SQLDDLAlterColumn_SCR_ALT As String = "IF COL_LENGTH('TB_ST_CARD_SCRAP', 'Remark') IS NOT NULL ALTER TABLE TB_ST_CARD_SCRAP ALTER COLUMN Remark nvarchar(500) NULL"
    ''' <summary>
    ''' On a table made by SQLDDLCreateTableTB_GP_DCMT_DX_PRC_COLD, Remark already is nvarchar(500),
    ''' so this changes nothing there.
    ''' </summary>
    Private Const SQLDDLAlterColumn_TPC_TB As String = "IF COL_LENGTH('TB_GP_DCMT_DX_PRC_COLD', 'Remark') IS NOT NULL ALTER TABLE TB_GP_DCMT_DX_PRC_COLD ALTER COLUMN Remark nvarchar(500) NULL"
    ''' <summary>
    ''' Only NULLs become 0. Values already set are kept.
    ''' </summary>
    Private Const SQLDDLUpdateLowStockLevelCheckingSetting As String = "IF COL_LENGTH('TB_GP_GOODS', 'LowStockLevelChecking') IS NOT NULL UPDATE TB_GP_GOODS SET LowStockLevelChecking = 0 WHERE LowStockLevelChecking IS NULL"
    ''' <summary>
    ''' Only groups with no card type get card type 1.
    ''' </summary>
    Private Const SQLDDLSetDefaultCardTypeForStockCard As String = "IF COL_LENGTH('TB_GP_GROUP', 'CardType') IS NOT NULL UPDATE TB_GP_GROUP SET CardType = 1 WHERE CardType IS NULL"
    ''' <summary>
    ''' The index name is looked up across the whole database's sys.indexes, not per table, so
    ''' another index with this name elsewhere also skips creation.
    ''' </summary>
    Private Const SQLDDLCreateIndex_TB_GP_SETTING_BCH As String = "IF OBJECT_ID('TB_GP_SETTING') IS NOT NULL AND NOT EXISTS (SELECT 1 FROM sys.indexes WHERE name = 'IX_TB_GP_SETTING_BCH') CREATE INDEX IX_TB_GP_SETTING_BCH ON TB_GP_SETTING (BranchCode)"
    Private Const SQLDDLCreateTableTB_GP_DCMT_DX_PRC_COLD As String = "IF OBJECT_ID('TB_GP_DCMT_DX_PRC_COLD') IS NULL CREATE TABLE TB_GP_DCMT_DX_PRC_COLD (DocumentNo nvarchar(50) NOT NULL, CardTypeID int NULL, Remark nvarchar(500) NULL)"
    Private Const SQLDDLCreateIndex_TB_GP_DEBTOR_BCH As String = "IF OBJECT_ID('TB_GP_DEBTOR') IS NOT NULL AND NOT EXISTS (SELECT 1 FROM sys.indexes WHERE name = 'IX_TB_GP_DEBTOR_BCH') CREATE INDEX IX_TB_GP_DEBTOR_BCH ON TB_GP_DEBTOR (BranchCode)"
    ''' <summary>
    ''' The LEStockCardType created above has no StockCardName column, so this updates rows only
    ''' where that column was added by other means.
    ''' </summary>
    Private Const SQLDDLUpdateCardFormat As String = "IF COL_LENGTH('LEStockCardType', 'StockCardName') IS NOT NULL UPDATE LEStockCardType SET StockCardName = N'' WHERE StockCardName IS NULL"
    ''' <summary>
    ''' This statement and the next three have no guard and no WHERE clause. They fail if the column
    ''' is missing, and rerunning them overwrites every group's value, including any later edits.
    ''' </summary>
    Private Const SQLDDLInitialDataAllowEditPrice As String = "UPDATE UserGroup SET IsAllowEditPrice = 1"
    Private Const SQLDDLInitialDataAllowDontApproval As String = "UPDATE UserGroup SET IsDontNeedApproval = 1"
    Private Const SQLDDLInitialDataAllowDeleteEarlierCard As String = "UPDATE UserGroup SET IsCanDeleteEarlierCard = 1"
    ''' <summary>
    ''' Unlike the other three flags, this one starts at 0, so no group may delete later cards until
    ''' it is changed.
    ''' </summary>
    Private Const SQLDDLInitialDataAllowDeleteLaterCard As String = "UPDATE UserGroup SET IsCanDeleteLaterCard = 0"
    ''' <summary>
    ''' This has the same shape as the PRC_COLD document table and is skipped when the table exists.
    ''' </summary>
    Private Const SQLDDLCreateTableTB_GP_DCMT_DX_SCRAP As String = "IF OBJECT_ID('TB_GP_DCMT_DX_SCRAP') IS NULL CREATE TABLE TB_GP_DCMT_DX_SCRAP (DocumentNo nvarchar(50) NOT NULL, CardTypeID int NULL, Remark nvarchar(500) NULL)"
    ''' <summary>
    ''' Without an existence check, this fails if the table is already there, so it may run only on
    ''' a database that lacks it.
    ''' </summary>
    Private Const SQLDDLCreateTableTB_GP_CARDTYPE_VIEWCOLS As String = "CREATE TABLE TB_GP_CARDTYPE_VIEWCOLS (CardViewID int NOT NULL, ColumnName nvarchar(100) NOT NULL, ColumnCaption nvarchar(200) NULL, ColumnOrder int NULL)"
    ''' <summary>
    ''' A second run raises an error because the column already exists. Before this runs,
    ''' CanChangePrice must be missing from UserGroup.
    ''' </summary>
    Private Const SQLDDLAddNewColumnChangePriceRule As String = "ALTER TABLE UserGroup ADD CanChangePrice bit NULL"
    ''' <summary>
    ''' Only the table is checked, not the column, so this fails once DeptCode exists.
    ''' </summary>
    Private Const SQLDDLAddNewColumnLnStockCodeView As String = "IF OBJECT_ID('TB_GP_LNSTOCK_CODE_VIEW') IS NOT NULL ALTER TABLE TB_GP_LNSTOCK_CODE_VIEW ADD DeptCode nvarchar(50) NULL"

End Class
