-- Core of the eStock database: users, groups and privileges that the login reads and the user
-- manager writes (ClsUserManager: VerifyUserName, ReadPrivileges, IsAdministratorGroup, SaveData),
-- and the password check the login query calls. Each *.sql file of this folder runs in name order
-- on a new database; GO separates batches.

-- A user of one company; UserID is the login name, UserName the name shown (the login reads it; the
-- user manager writes none, so it starts empty), UserPasswd the password as typed.
CREATE TABLE [User] (
    RowPointer int IDENTITY(1,1) PRIMARY KEY,
    UserID nvarchar(50) NOT NULL,
    UserName nvarchar(100) NULL DEFAULT '',
    UserPasswd nvarchar(100) NULL,
    RealName nvarchar(100) NULL,
    Department nvarchar(100) NULL,
    PictureID bigint NULL,
    CompanyID int NOT NULL,
    FirmID int NULL,
    AlertEmailAddress nvarchar(200) NULL
);

-- A group of one company.
CREATE TABLE UserGroup (
    GroupName nvarchar(50) NOT NULL,
    GroupDesc nvarchar(200) NULL,
    CompanyID int NOT NULL
);

-- The privilege codes the program knows (Code is what IsPrivilegesCodeAllowed checks).
CREATE TABLE Privileges (
    Code nvarchar(50) NOT NULL PRIMARY KEY,
    Name nvarchar(200) NULL
);

-- The privileges granted to a group.
CREATE TABLE GroupPrivilege (
    CompanyID int NOT NULL,
    OwnerCompanyID int NULL,
    GroupName nvarchar(50) NOT NULL,
    PrivilegesCode nvarchar(50) NOT NULL
);

-- A user's membership of a group, one row per privilege of the group
-- (written as: select [User].UserID, company, GroupName, Privileges.Name, Privileges.Code).
CREATE TABLE VerifyGroupForUser (
    UserID nvarchar(50) NOT NULL,
    CompanyID int NOT NULL,
    GroupName nvarchar(50) NOT NULL,
    Name nvarchar(200) NULL,
    Code nvarchar(50) NULL
);
GO

-- 1 when the typed password is the stored one (exact, case-sensitive), else 0.
CREATE FUNCTION dbo.VerifyPassword (@StoredPassword nvarchar(100), @TypedPassword nvarchar(100))
RETURNS int
AS
BEGIN
    IF @StoredPassword IS NULL OR @TypedPassword IS NULL RETURN 0
    IF CONVERT(varbinary(200), @StoredPassword) = CONVERT(varbinary(200), @TypedPassword) RETURN 1
    RETURN 0
END
GO

-- A company's user as the free edition's automatic login reads its first active one
-- (Common.LookupExistAdmin).
CREATE TABLE tbUser (
    ID int IDENTITY(1,1) PRIMARY KEY,
    UserName nvarchar(50) NULL,
    FirstName nvarchar(100) NULL,
    LastName nvarchar(100) NULL,
    CompanyID int NULL,
    Active varchar(1) NULL
);
GO

-- The supplier and transaction counts the edition limits take at the login and after it
-- (ProductEditionLimitControl: Common.GetSupplierCount, Common.GetTxnCountFromSrMovement); the
-- suppliers are those clsSupplier writes (Chronos_Supplier, 50_masterdata.sql; 1 = active).
CREATE VIEW tableSupplier AS
SELECT strSuppName AS Description, intCompanyID AS companyIDRpt, intStatusID AS Active FROM Chronos_Supplier;
GO

CREATE TABLE tableSRMovement (
    TransactionID int NULL,
    CompanyIDRpt int NULL
);
GO

-- The company's branches and users as the company profile's save reads them (clsCompanyProfile:
-- the main branch and the admin user its customer/supplier and bank rows belong to).
CREATE TABLE tblBranch (
    intBranchID int IDENTITY(1,1) PRIMARY KEY,
    StrBranchDesc nvarchar(255) NULL
);
GO

CREATE TABLE tblUser (
    intUserID int IDENTITY(1,1) PRIMARY KEY,
    StrUserName nvarchar(50) NULL
);
GO

-- A company's named system settings as the main window and the system setting screen read them
-- (Common.IsAllowedShowCustomizeReportMenu reads Value as a number).
CREATE TABLE tbSysSetting (
    CompanyID int NULL,
    Name nvarchar(100) NULL,
    Value int NULL
);
GO

-- The registered company as the start reads it (modStartup.Main: registered when a row has UserID
-- 'Administrator'); the login's migration prompt asks only where it exists (XtraFrmLogin Load).
-- Only the registration's hidden SQL writes its rows.
CREATE TABLE [Company Profile] (
    [CompanyName] nvarchar(255) NULL,
    [TAX No] nvarchar(100) NULL,
    [Address] nvarchar(500) NULL,
    [Telephone] nvarchar(100) NULL,
    [Fax] nvarchar(100) NULL,
    [BL Switch] nvarchar(50) NULL,
    [Logo] varbinary(max) NULL,
    [Curtype] nvarchar(50) NULL,
    [ExRate] float NULL,
    [curType2] nvarchar(50) NULL,
    [ExRateRM] float NULL,
    [UserID] nvarchar(50) NULL,
    [Base Currency] nvarchar(50) NULL,
    [Second Currency] nvarchar(50) NULL,
    [CompLimit] int NULL
);
GO
