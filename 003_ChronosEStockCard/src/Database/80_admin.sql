-- Tables of the administration screens (003 area admin): the schema version the login checks
-- (ClsProcessDDL.RunDDL). Each *.sql of this folder runs in name order on a new database.

-- One row per schema version the database reached, the newest last. A new database is at the
-- program's version, so the login's upgrade finds nothing to do.
CREATE TABLE LEStockCardType (
    RowID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Version nvarchar(50) NOT NULL,
    UpdateDate datetime NOT NULL DEFAULT GETDATE()
);
GO
INSERT INTO LEStockCardType (Version) VALUES ('3.0.0');
GO
