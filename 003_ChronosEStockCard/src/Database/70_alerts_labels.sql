-- Alerts and labels: what the alert screens read besides 30_alerts.sql, the label
-- designer's library (clsLabelLibrary), the printing engine's views of it (clsLabelPrintingEngine)
-- and the designer's lookups. Where the code names one thing under several names, the other names
-- are views over the one table.

-- The workstation alert switch the message viewer reads (clsAlertMsg.IsWkstnMsgEnable) is the
-- one the alert configuration keeps (tbleStockAlertOption.bEnableWkstnSend).
CREATE VIEW configuration AS
SELECT 'advise_alert_message_enable' AS field_name, bEnableWkstnSend AS boolean_value, intCompanyId AS company_id
FROM tbleStockAlertOption;
GO

-- The alert module's address book (clsAlertModule.GetAlertUserEmailAddress): the company's users and their alert
-- addresses.
CREATE VIEW tbl_User AS
SELECT UserID AS UserCode, UserName, AlertEmailAddress, CAST('1' AS nvarchar(1)) AS Status_ID, CompanyID AS Company_ID
FROM [User];
GO

-- The binary objects of the label designer (BlobStore): a label's saved canvas and picture.
CREATE TABLE tblBlob (
    BlobID bigint IDENTITY(1,1) PRIMARY KEY,
    BlobData varbinary(max) NULL
);
GO

-- One row per field (TEXTBOX) or picture (PICTURE) of a designed label (clsLabelLibrary.Save).
-- strName is the label, strPrintFuncType its operation, lngLabelOID the saved canvas.
CREATE TABLE CPLABELLIBRARYFORMAT (
    intLabelID int NULL,
    intPosX real NULL,
    intPosY real NULL,
    intFontSize int NULL,
    intPaperWidth real NULL,
    intPaperHeight real NULL,
    intCharLimit real NULL,
    strOrientation nvarchar(50) NULL,
    intPictureOid bigint NULL,
    strFreeText nvarchar(400) NULL,
    bPrintbarCode bit NULL,
    strName nvarchar(100) NULL,
    strFontType nvarchar(100) NULL,
    strLabelType nvarchar(50) NULL,
    intCompanyID int NULL,
    strPrinterName nvarchar(200) NULL,
    strPrintFuncType nvarchar(100) NULL,
    lngLabelOID bigint NULL,
    strPaperSource nvarchar(100) NULL,
    strPaperOrientation nvarchar(50) NULL,
    strPrintItemType nvarchar(100) NULL
);
GO

-- Pictures named after an operation; a label save removes its operation's one.
CREATE TABLE CPLABELLIBRARYPICTURE (
    strName nvarchar(100) NULL,
    lngPictureOID bigint NULL,
    intCompanyID int NULL
);
GO

-- Which label prints for an operation (clsLabelLibrary relationship rows).
CREATE TABLE CPLABELLIBRARY (
    strLabelName nvarchar(100) NULL,
    intCompanyID int NULL,
    intStatus int NULL,
    strOperation nvarchar(100) NULL
);
GO

-- The label library (clsLabelLibrary active rows): a label, the operation it shows under
-- (strOperation) and when it was last changed.
CREATE TABLE CPLABELLIBRARYMaster (
    intLabelID int IDENTITY(1,1) PRIMARY KEY,
    strLabelName nvarchar(100) NULL,
    strName nvarchar(100) NULL,
    strOperation nvarchar(100) NULL,
    strLabelDesc nvarchar(200) NULL,
    dtLastModified datetime NULL,
    intCompanyID int NULL
);
GO

-- The library as the label summary lists it (Common.LookupLabelActive,
-- LookupLabelFormatByLabelName, GetLabelDesignCount).
CREATE VIEW IN_REPLABEL AS
SELECT intLabelID AS LabelID, strLabelName AS LABEL_NAME, strOperation AS DISPLAY_NAME, strLabelDesc AS LABEL_DESC,
       dtLastModified AS LAST_MODIFIED, UPPER(strLabelName) AS dispname, intCompanyID AS CompanyID,
       -- the printer its design was saved for (the designer compares it when opened on the label)
       (SELECT MAX(f.strPrinterName) FROM CPLABELLIBRARYFORMAT f WHERE f.strName = CPLABELLIBRARYMaster.strLabelName
        AND f.intCompanyID = CPLABELLIBRARYMaster.intCompanyID) AS PRINTER_NAME
FROM CPLABELLIBRARYMaster;
GO

-- The label names in use (Common.CheckLabelNameDuplicate) and, under the label summary's
-- names, each label with the operation it prints for (Common.LookupLabelRelation).
CREATE VIEW setLabel AS
SELECT intLabelID AS fbintLabelID, UPPER(strLabelName) AS fbstrLabelName, intCompanyID AS fbintCompanyID, 0 AS fbintDeleted,
       strOperation AS OPERATION, CAST('' AS nvarchar(100)) AS EVENT, strLabelName AS LABEL_NAME, strOperation AS DISPLAY_NAME,
       strLabelDesc AS LABEL_DESC, dtLastModified AS LAST_MODIFIED
FROM CPLABELLIBRARYMaster;
GO

-- The label layout as the printing engine reads it: text fields (TEXT) and the picture.
-- strLabelText is the field's free text (printed as it is, strPrintBarCodeValue '2') or else the
-- print item whose value is printed; bolBold prints it as a barcode.
CREATE VIEW tblLabelFormat AS
SELECT strName AS strLabelName, intCompanyID, strPrintFuncType AS strOperation, intLabelID AS intEPC,
       CASE WHEN strLabelType = 'TEXTBOX' THEN 'TEXT' ELSE strLabelType END AS strLabelType,
       CASE WHEN strFreeText IS NOT NULL AND strFreeText <> '' THEN strFreeText ELSE strPrintItemType END AS strLabelText,
       CASE WHEN strFreeText IS NOT NULL AND strFreeText <> '' THEN '2' ELSE '1' END AS strPrintBarCodeValue,
       intPosX AS intPositionX, intPosY AS intPositionY, strFontType AS strFont_Name, intFontSize AS intFont_Size,
       bPrintbarCode AS bolBold, strOrientation AS strUnderLine, intCharLimit AS intLeftChar, CAST(0 AS bit) AS bolShowBorder,
       intPictureOid AS lngEPDID, 0 AS intPriority, strPrinterName, strPaperOrientation AS bolPrinterLandscape,
       strPaperSource AS strPrinterPaper, intPaperHeight AS intPrinterPaperHeight, intPaperWidth AS intPrinterPaperWidth
FROM CPLABELLIBRARYFORMAT;
GO

-- The label an operation prints (clsLabelPrintingEngine without a label name; the
-- designer's xtdbLabelPrinter columns). The label summary links a label by its library ID,
-- read here as the label's name.
CREATE VIEW tblLabelPrinterConfig AS
SELECT r.strOperation, r.strLabelName, r.intCompanyID,
       (SELECT MAX(f.strPrinterName) FROM CPLABELLIBRARYFORMAT f WHERE f.strName = r.strLabelName AND f.intCompanyID = r.intCompanyID) AS strPrinterName,
       (SELECT MAX(m.dtLastModified) FROM CPLABELLIBRARYMaster m WHERE m.strLabelName = r.strLabelName AND m.intCompanyID = r.intCompanyID) AS dtModifiedDate
FROM (SELECT l.strOperation, l.intCompanyID,
             COALESCE((SELECT MAX(m.strLabelName) FROM CPLABELLIBRARYMaster m WHERE CAST(m.intLabelID AS nvarchar(20)) = l.strLabelName
                       AND m.intCompanyID = l.intCompanyID), l.strLabelName) AS strLabelName
      FROM CPLABELLIBRARY l) r;
GO

-- The operations a label can be designed for (Common.LookupLabelOperation) and the items each
-- prints (Common.LookupLabelPrintItemByOperation): the operations the program prints labels in.
CREATE TABLE PDA_OPERATION (
    Operation nvarchar(100) NOT NULL,
    TextOperation nvarchar(200) NULL,
    orderseq int NULL
);
GO
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('STORAGEIN', 'Stock IN', 1);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('OUT', 'Stock OUT', 2);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('Location', 'Location', 3);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('SO', 'Sales order', 4);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('LOCATIONREPRINT', 'Label reprint by location', 5);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('ITEMREPRINT', 'Label reprint by item', 6);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('STOCKTAKE', 'Stock take', 7);
INSERT INTO PDA_OPERATION (Operation, TextOperation, orderseq) VALUES ('STOCKRESERVE', 'Stock reserve', 8);
GO

CREATE TABLE PDA_PRINT (
    Operation nvarchar(100) NOT NULL,
    ItemCode nvarchar(100) NULL,
    PrintItem nvarchar(100) NULL,
    PrintItemName nvarchar(200) NULL,
    ValueMember nvarchar(100) NULL,
    orderseq int NULL
);
GO
INSERT INTO PDA_PRINT (Operation, ItemCode, PrintItem, PrintItemName, ValueMember, orderseq)
SELECT Operation, 'Free Text', 'Free Text', 'Free Text', 'Free Text', 1 FROM PDA_OPERATION;
INSERT INTO PDA_PRINT (Operation, ItemCode, PrintItem, PrintItemName, ValueMember, orderseq)
SELECT Operation, 'Blank', 'Blank', 'Blank', 'Blank', 2 FROM PDA_OPERATION;
GO

-- The alert module (clsAlertModule.GetAlertSelectedItembyAlertID): the items as the alert module lists them.
CREATE VIEW tbl_Item AS
SELECT intItemId AS LOGICAL_ID, strItemCode AS ItemCode, strItemDesc AS ENAME, strItemSpec AS CNAME, strEPC AS BARCODE,
       intCompanyID AS Company_ID
FROM ITEM_MASTER_INFO;
GO

-- The label reprint (XtraFrmLabelReprint, by item): the stock on hand in the order it came in, each row ticked
-- (Select) for its label to print.
CREATE VIEW vw_FIFOINV AS
SELECT CAST(0 AS bit) AS [Select], SerialNo AS LabelCode, ItemCode, LocationCode AS Location, ItemUOM AS UOM,
       Quantity, ExpDate, Created, CompanyID
FROM StockTable
WHERE Quantity > 0 AND (Status = 0 OR Status IS NULL);
GO

-- The alert module and the alert service (004 clsAlertScanner, Common.LookupItemLevelAndShelfLife): each item's
-- id (the alert item's Item_ID), stock level (available stock on hand, StockTable), its base level
-- (the item's reorder level), and the earliest expiry of its stock as the shelf-life date to watch.
CREATE VIEW vw_ItemLevelAndShelfLife AS
SELECT i.strItemCode AS ItemCode, i.intItemId AS Item_ID, i.intCompanyID AS Companyid,
       (SELECT MIN(s.Created) FROM StockTable s WHERE s.ItemCode = i.strItemCode AND s.CompanyID = i.intCompanyID) AS CreateDate,
       i.SIItemReorder AS BaseLevel,
       COALESCE((SELECT SUM(s.Quantity) FROM StockTable s WHERE s.ItemCode = i.strItemCode AND s.CompanyID = i.intCompanyID
                 AND (s.Status = 0 OR s.Status IS NULL)), 0) AS ItemLevel,
       (SELECT MAX(s.LastModified) FROM StockTable s WHERE s.ItemCode = i.strItemCode AND s.CompanyID = i.intCompanyID) AS LastUpdateDate,
       (SELECT MIN(s.ExpDate) FROM StockTable s WHERE s.ItemCode = i.strItemCode AND s.CompanyID = i.intCompanyID
                 AND (s.Status = 0 OR s.Status IS NULL) AND s.Quantity > 0) AS DateMonitorDisplay
FROM ITEM_MASTER_INFO i
WHERE i.bVoid IS NULL OR i.bVoid = 0;
GO

-- The serials on hand, as the serial look-ups read them (Common.LookupSerialNoBasic: the label
-- reprint's serial box): one row per stock row of a serial, with its item's description.
CREATE VIEW TSRSerialNo AS
SELECT s.SerialNo AS SN, s.ItemCode, i.strItemDesc AS Description, s.Quantity AS CurQty, s.CompanyID AS Companyid
FROM StockTable s
LEFT JOIN ITEM_MASTER_INFO i ON i.strItemCode = s.ItemCode AND i.intCompanyID = s.CompanyID;
GO
