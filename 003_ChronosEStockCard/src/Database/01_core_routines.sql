-- Routines of the core (Common) that the whole program calls. Each *.sql of this folder runs in
-- name order on a new database; the tables they use are in the files named.

-- The next number of a named document sequence of a company (Common.GetSeqByName): the
-- sequence's current number in SequenceRef (80_admin.sql; Type is the sequence name) goes up by
-- one and is returned in @Seq. A sequence the company has not used yet starts at 1.
CREATE PROCEDURE sp_GetNextSequence
    @SeqName varchar(100),
    @CompanyID int,
    @Seq int OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    UPDATE SequenceRef SET CurrentSequence = CAST(CAST(ISNULL(CurrentSequence, '0') AS int) + 1 AS nvarchar(50))
        WHERE Type = @SeqName AND CompanyId = @CompanyID
    IF @@ROWCOUNT = 0
        INSERT INTO SequenceRef (Type, CurrentSequence, CompanyId) VALUES (@SeqName, '1', @CompanyID)
    SELECT @Seq = CAST(CurrentSequence AS int) FROM SequenceRef WHERE Type = @SeqName AND CompanyId = @CompanyID
END
GO
