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

-- One row per finished daily pass; BackupDirectory is set when the pass wrote a backup.
CREATE TABLE tb_BackupHistory (
    BackupTime datetime NOT NULL,
    BackupDirectory nvarchar(260) NULL
);

-- Hit ranks counted from txn_transaction_item_lct (1 = most hits).
CREATE TABLE item_lct_hit_rank (
    company_id int NOT NULL,
    item_id int NOT NULL,
    lct_id int NOT NULL,
    hit_count int NOT NULL,
    hit_rank int NOT NULL
);

CREATE TABLE item_hit_rank (
    company_id int NOT NULL,
    item_id int NOT NULL,
    hit_count int NOT NULL,
    hit_rank int NOT NULL
);

CREATE TABLE lct_hit_rank (
    company_id int NOT NULL,
    lct_id int NOT NULL,
    hit_count int NOT NULL,
    hit_rank int NOT NULL
);

-- The item-per-location ranks of each day.
CREATE TABLE hit_rank_history (
    hist_date datetime NOT NULL,
    company_id int NOT NULL,
    item_id int NOT NULL,
    lct_id int NOT NULL,
    hit_count int NOT NULL,
    hit_rank int NOT NULL
);
