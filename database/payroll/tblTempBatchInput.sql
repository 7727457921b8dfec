-- tblTempBatchInput: the temp batch input rows, with the procedures of clsDALTempBatchInput.

CREATE TABLE [dbo].[tblTempBatchInput](
    [lngPKTempBatchInput] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAdditionDeduction] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempBatchInput] PRIMARY KEY ([lngPKTempBatchInput])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempBatchInput]
    @lngPK [int]
AS
SELECT lngPKTempBatchInput,
       lngFKAdditionDeduction,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblTempBatchInput]
WHERE lngPKTempBatchInput = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempBatchInput]
AS
SELECT lngPKTempBatchInput,
       lngFKAdditionDeduction,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblTempBatchInput]
GO

CREATE PROCEDURE [dbo].[spDelete1TempBatchInput]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempBatchInput]
WHERE lngPKTempBatchInput = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempBatchInput]
AS
DELETE FROM [dbo].[tblTempBatchInput]
GO

CREATE PROCEDURE [dbo].[spInsertTempBatchInput]
    @lngFKAdditionDeduction [int],
    @lngFKCompany [int],
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblTempBatchInput] (lngFKAdditionDeduction, lngFKCompany, lngFKEmployee)
VALUES (@lngFKAdditionDeduction, @lngFKCompany, @lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempBatchInput]
    @lngPK [int],
    @lngFKAdditionDeduction [int],
    @lngFKCompany [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblTempBatchInput]
SET lngFKAdditionDeduction = @lngFKAdditionDeduction,
    lngFKCompany = @lngFKCompany,
    lngFKEmployee = @lngFKEmployee
WHERE lngPKTempBatchInput = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempBatchInputByAdditionDeduction]
    @lngFK [int]
AS
SELECT lngPKTempBatchInput,
       lngFKAdditionDeduction,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblTempBatchInput]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempBatchInputByCompany]
    @lngFK [int]
AS
SELECT lngPKTempBatchInput,
       lngFKAdditionDeduction,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblTempBatchInput]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempBatchInputByEmployee]
    @lngFK [int]
AS
SELECT lngPKTempBatchInput,
       lngFKAdditionDeduction,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblTempBatchInput]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempBatchInputByAdditionDeduction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempBatchInput]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempBatchInputByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempBatchInput]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempBatchInputByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempBatchInput]
WHERE lngFKEmployee = @lngFK
GO
