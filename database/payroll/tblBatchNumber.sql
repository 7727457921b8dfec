-- tblBatchNumber: the batch number rows, with the procedures of clsDALBatchNumber.

CREATE TABLE [dbo].[tblBatchNumber](
    [lngPKBatchNumber] [int] IDENTITY(1,1) NOT NULL,
    [lngBatchNumber] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKBatchNumber] PRIMARY KEY ([lngPKBatchNumber])
)
GO

CREATE PROCEDURE [dbo].[spSelect1BatchNumber]
    @lngPK [int]
AS
SELECT lngPKBatchNumber,
       lngBatchNumber
FROM [dbo].[tblBatchNumber]
WHERE lngPKBatchNumber = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllBatchNumber]
AS
SELECT lngPKBatchNumber,
       lngBatchNumber
FROM [dbo].[tblBatchNumber]
GO

CREATE PROCEDURE [dbo].[spDelete1BatchNumber]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblBatchNumber]
WHERE lngPKBatchNumber = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllBatchNumber]
AS
DELETE FROM [dbo].[tblBatchNumber]
GO

CREATE PROCEDURE [dbo].[spInsertBatchNumber]
    @lngBatchNumber [int]
AS
INSERT INTO [dbo].[tblBatchNumber] (lngBatchNumber)
VALUES (@lngBatchNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateBatchNumber]
    @lngPK [int],
    @lngBatchNumber [int]
AS
UPDATE [dbo].[tblBatchNumber]
SET lngBatchNumber = @lngBatchNumber
WHERE lngPKBatchNumber = @lngPK
GO
