-- Table functions that the program's SQL reads (see each function's callers).

-- One row per item of a comma-separated list, in column id. The reports of clsReports.TransferPurchaseOrderAndMovingAverage read
-- the document code ids of one transaction type this way:
--   select ... from application_settings CROSS APPLY dbo.fCSVToTable(trans_type_sales)
-- and match them against document_data.document_codes_id. Blank items are left out; a NULL
-- list gives no rows.
CREATE FUNCTION dbo.fCSVToTable (@List nvarchar(max))
RETURNS @Items TABLE (id int)
AS
BEGIN
    DECLARE @Pos int
    DECLARE @Item nvarchar(max)
    SET @List = @List + ','
    SET @Pos = CHARINDEX(',', @List)
    WHILE @Pos > 0
    BEGIN
        SET @Item = LTRIM(RTRIM(SUBSTRING(@List, 1, @Pos - 1)))
        IF @Item <> ''
            INSERT INTO @Items (id) VALUES (@Item)
        SET @List = SUBSTRING(@List, @Pos + 1, LEN(@List))
        SET @Pos = CHARINDEX(',', @List)
    END
    RETURN
END
GO

-- The customer transactions of a company that are still owing: in Cust_Account_30000 an invoice
-- (tran_type 'INV', a debit) and the payments against it (credits) share one tran_id; a tran_id
-- whose debits exceed its credits is unpaid. clsReports.GetCustPaymentDetails joins it on tran_id.
CREATE FUNCTION dbo.udf_GetUnpaidTransaction (@company_id int)
RETURNS TABLE
AS
RETURN (
    SELECT tran_id
    FROM Cust_Account_30000
    WHERE company_id = @company_id
    GROUP BY tran_id
    HAVING SUM(ISNULL(debit, 0)) > SUM(ISNULL(credit, 0))
)
GO
