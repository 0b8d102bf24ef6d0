-- Alerts: options, events with items, parameter, e-mail links and scan record (004),
-- messages and their archives (004 writes, the alert viewer reads).

CREATE TABLE tbleStockAlertOption (
    intCompanyId int NOT NULL,
    bEnableMailSend bit NULL,
    bEnableWkstnSend bit NULL,
    dtmScanTime datetime NULL,
    strSMTPServer nvarchar(200) NULL,
    strPortNo nvarchar(10) NULL,
    strEmailSubject nvarchar(200) NULL,
    strDisplayName nvarchar(200) NULL,
    strEmailAddress nvarchar(200) NULL,
    strUserID nvarchar(100) NULL,
    strPassword nvarchar(200) NULL
);

CREATE TABLE tbl_Alert (
    Alert_ID int IDENTITY(1,1) PRIMARY KEY,
    Activate bit NULL,
    EventCode nvarchar(50) NULL,
    EventName nvarchar(200) NULL,
    CreatorUserID nvarchar(50) NULL,
    CreatorDatetime datetime NULL,
    UpdateDatetime datetime NULL,
    Status_ID int NULL,
    Company_ID int NULL,
    -- The events one can pick (XtraFrmAlertEvent, clsAlertModule.GetAlertDefinedEvents: company 2's rows).
    strEventCode nvarchar(50) NULL,
    strRunningEventName nvarchar(200) NULL,
    strSMSAlertValue nvarchar(1) NULL,
    EventParameter nvarchar(200) NULL,
    -- The names the alert module's grid and detail panel read the event under.
    event_code AS EventCode,
    event_name AS EventName,
    creator_user AS CreatorUserID,
    update_datetime AS UpdateDatetime,
    AlertDesc AS EventName
);
GO
-- The event catalogue: rows below the first event's number, so the events defined start at 1.
SET IDENTITY_INSERT tbl_Alert ON;
INSERT INTO tbl_Alert (Alert_ID, Activate, Status_ID, Company_ID, strEventCode, strRunningEventName, strSMSAlertValue)
VALUES (0, 0, 1, 2, 'Item', 'Item stock level and shelf life', 'N');
SET IDENTITY_INSERT tbl_Alert OFF;
GO

CREATE TABLE tbl_AlertItem (
    Alert_ID int NOT NULL,
    Item_ID int NULL,
    ItemCode nvarchar(50) NULL,
    Status_ID int NULL,
    Company_ID int NULL
);

CREATE TABLE tbl_AlertParameter (
    Alert_ID int NOT NULL,
    Parameter1 float NULL,
    Status_ID int NULL,
    Company_ID int NULL,
    AlertParameter AS Parameter1
);

CREATE TABLE tbl_AlertUserEmailLink (
    Alert_ID int NOT NULL,
    userid nvarchar(50) NULL,
    email nvarchar(200) NULL,
    Status_ID int NULL,
    Company_ID int NULL
);

-- One row per event: when the alert service last scanned it.
CREATE TABLE tbl_AlertSchedule (
    Alert_ID int NOT NULL,
    LastScanDatetime datetime NULL,
    Status_ID int NULL,
    Company_ID int NULL
);

-- Messages: ref1 alert id, ref2 item code, ref3 item level, ref4 limit, ref5 base level,
-- ref6 shelf-life monitor date.
CREATE TABLE alert_message_Inventory (
    alert_message_id int IDENTITY(1,1) PRIMARY KEY,
    create_date datetime NULL, last_update datetime NULL, last_updated_by nvarchar(50) NULL,
    alert_type nvarchar(50) NULL, alert_priority int NULL, alert_company_id int NULL,
    alert_description nvarchar(400) NULL, alert_kind nvarchar(50) NULL,
    ref1 nvarchar(200) NULL, ref2 nvarchar(200) NULL, ref3 nvarchar(200) NULL, ref4 nvarchar(200) NULL,
    ref5 nvarchar(200) NULL, ref6 nvarchar(200) NULL, ref7 nvarchar(200) NULL
);

CREATE TABLE alert_message_ShelfLife (
    alert_message_id int IDENTITY(1,1) PRIMARY KEY,
    create_date datetime NULL, last_update datetime NULL, last_updated_by nvarchar(50) NULL,
    alert_type nvarchar(50) NULL, alert_priority int NULL, alert_company_id int NULL,
    alert_description nvarchar(400) NULL, alert_kind nvarchar(50) NULL,
    ref1 nvarchar(200) NULL, ref2 nvarchar(200) NULL, ref3 nvarchar(200) NULL, ref4 nvarchar(200) NULL,
    ref5 nvarchar(200) NULL, ref6 nvarchar(200) NULL, ref7 nvarchar(200) NULL
);

CREATE TABLE alert_message_Reserve (
    alert_message_id int IDENTITY(1,1) PRIMARY KEY,
    create_date datetime NULL, last_update datetime NULL, last_updated_by nvarchar(50) NULL,
    alert_type nvarchar(50) NULL, alert_priority int NULL, alert_company_id int NULL,
    alert_description nvarchar(400) NULL, alert_kind nvarchar(50) NULL,
    ref1 nvarchar(200) NULL, ref2 nvarchar(200) NULL, ref3 nvarchar(200) NULL, ref4 nvarchar(200) NULL,
    ref5 nvarchar(200) NULL, ref6 nvarchar(200) NULL, ref7 nvarchar(200) NULL
);

CREATE TABLE alert_message_archive_Inventory (
    alert_message_id int NOT NULL,
    create_date datetime NULL, last_update datetime NULL, last_updated_by nvarchar(50) NULL,
    alert_type nvarchar(50) NULL, alert_priority int NULL, alert_company_id int NULL,
    alert_description nvarchar(400) NULL, alert_kind nvarchar(50) NULL,
    ref1 nvarchar(200) NULL, ref2 nvarchar(200) NULL, ref3 nvarchar(200) NULL, ref4 nvarchar(200) NULL,
    ref5 nvarchar(200) NULL, ref6 nvarchar(200) NULL, ref7 nvarchar(200) NULL
);

CREATE TABLE alert_message_archive_ShelfLife (
    alert_message_id int NOT NULL,
    create_date datetime NULL, last_update datetime NULL, last_updated_by nvarchar(50) NULL,
    alert_type nvarchar(50) NULL, alert_priority int NULL, alert_company_id int NULL,
    alert_description nvarchar(400) NULL, alert_kind nvarchar(50) NULL,
    ref1 nvarchar(200) NULL, ref2 nvarchar(200) NULL, ref3 nvarchar(200) NULL, ref4 nvarchar(200) NULL,
    ref5 nvarchar(200) NULL, ref6 nvarchar(200) NULL, ref7 nvarchar(200) NULL
);

CREATE TABLE alert_message_archive_Reserve (
    alert_message_id int NOT NULL,
    create_date datetime NULL, last_update datetime NULL, last_updated_by nvarchar(50) NULL,
    alert_type nvarchar(50) NULL, alert_priority int NULL, alert_company_id int NULL,
    alert_description nvarchar(400) NULL, alert_kind nvarchar(50) NULL,
    ref1 nvarchar(200) NULL, ref2 nvarchar(200) NULL, ref3 nvarchar(200) NULL, ref4 nvarchar(200) NULL,
    ref5 nvarchar(200) NULL, ref6 nvarchar(200) NULL, ref7 nvarchar(200) NULL
);
GO

-- What the alert viewer's grids show.
CREATE VIEW VW_alert_message_Inventory AS
SELECT alert_message_id AS msg_id, CAST(0 AS bit) AS fl_select, CAST(ref1 AS int) AS alert_id,
       alert_type AS event_code, alert_description AS event_desc, ref2 AS item_code,
       CAST(ref4 AS float) AS item_min_level, CAST(ref5 AS float) AS item_reorder_level,
       CAST(ref3 AS float) AS current_qty, create_date AS trigger_datetime,
       create_date, last_update, alert_company_id
FROM alert_message_Inventory;
GO

CREATE VIEW VW_alert_message_ShelfLife AS
SELECT alert_message_id AS msg_id, CAST(0 AS bit) AS fl_select, CAST(ref1 AS int) AS alert_id,
       alert_type AS event_code, alert_description AS event_desc, ref2 AS item_code,
       CAST(ref3 AS float) AS current_qty, CAST(ref6 AS datetime) AS band_adj, create_date AS trigger_datetime,
       create_date, last_update, alert_company_id
FROM alert_message_ShelfLife;
GO

CREATE VIEW VW_alert_message_Reserve AS
SELECT alert_message_id AS msg_id, CAST(0 AS bit) AS fl_select, CAST(ref1 AS int) AS alert_id,
       alert_type AS event_code, alert_description AS event_desc, ref2 AS item_code,
       create_date AS trigger_datetime, create_date, last_update, alert_company_id
FROM alert_message_Reserve;
GO
