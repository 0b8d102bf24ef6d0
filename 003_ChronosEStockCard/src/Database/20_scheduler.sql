-- Tables of the backup plan and the scheduler service's daily maintenance (005, clsEStockScheduler).

-- The automatic backup plan, written by 003's data task wizard (XtraFrmDataTask.chkBackupSetting):
-- one row per StatusID with AutomaticType = 1; AutomaticPlan is "0" daily, "1" weekly, "2" monthly;
-- StartTime is the text of the chosen time.
CREATE TABLE tb_LogMethod (
    StatusID int NULL,
    DestDirectory nvarchar(260) NULL,
    AutomaticPlan nvarchar(10) NULL,
    StartTime nvarchar(50) NULL,
    AutomaticType int NULL
);
GO

-- One row per finished daily pass; BackupDirectory is set when the pass wrote a backup.
CREATE TABLE tb_BackupHistory (
    BackupTime datetime NOT NULL,
    BackupDirectory nvarchar(260) NULL
);
GO

-- The hit ranks the scheduler rebuilds each day from INV_Inventory.Inv_HitTotal (1 = most hits);
-- the key columns are those the v2.16 migration copies by (002 XtraFrmMigration).
CREATE TABLE item_hitrank_perloc (
    company_id int NULL,
    item_code nvarchar(100) NULL,
    item_uom nvarchar(50) NULL,
    lct_code nvarchar(50) NULL,
    hit_count float NULL,
    hit_rank int NULL
);
GO

CREATE TABLE item_hit_rank (
    company_id int NULL,
    item_code nvarchar(100) NULL,
    item_uom nvarchar(50) NULL,
    hit_count float NULL,
    hit_rank int NULL
);
GO

CREATE TABLE location_hit_rank (
    lct_code nvarchar(50) NULL,
    hit_count float NULL,
    hit_rank int NULL
);
GO

-- The item ranks of each day.
CREATE TABLE item_hit_rank_archive (
    archive_date datetime NULL,
    company_id int NULL,
    item_code nvarchar(100) NULL,
    item_uom nvarchar(50) NULL,
    hit_count float NULL,
    hit_rank int NULL
);
GO

-- The hits IN confirmation counts (003 clsIN.UpdateItemHitRankTable / UpdateLocationHitRank), which
-- the ranks above are built from; created here unless an earlier file has it.
IF OBJECT_ID('INV_Inventory') IS NULL
CREATE TABLE INV_Inventory (
    inv_locId nvarchar(50) NULL,
    inv_itemId nvarchar(100) NULL,
    inv_uom nvarchar(50) NULL,
    Inv_HitTotal float NULL,
    inv_LastAccess datetime NULL,
    inv_updatedBy nvarchar(50) NULL,
    inv_updatedDate datetime NULL,
    inv_companyid int NULL,
    inv_qty float NULL
);
