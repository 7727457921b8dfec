-- tblEndOfYearPayAEO: the end of year pay AEO rows, with the procedures of clsDALEndOfYearPayAEO.

CREATE TABLE [dbo].[tblEndOfYearPayAEO](
    [lngPKEndOfYearPayAEO] [int] IDENTITY(1,1) NOT NULL,
    [dblBFLoanAmount] [float] NOT NULL DEFAULT 0,
    [dblBFLoanDeduction] [float] NOT NULL DEFAULT 0,
    [dblCFDeficitAmount] [float] NOT NULL DEFAULT 0,
    [dblCFPERAmount] [float] NOT NULL DEFAULT 0,
    [lngFKEmployeeAEO] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEndOfYearPayAEO] PRIMARY KEY ([lngPKEndOfYearPayAEO])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EndOfYearPayAEO]
    @lngPK [int]
AS
SELECT lngPKEndOfYearPayAEO,
       lngFKEmployeeAEO
FROM [dbo].[tblEndOfYearPayAEO]
WHERE lngPKEndOfYearPayAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEndOfYearPayAEO]
AS
SELECT lngPKEndOfYearPayAEO,
       lngFKEmployeeAEO
FROM [dbo].[tblEndOfYearPayAEO]
GO

CREATE PROCEDURE [dbo].[spDelete1EndOfYearPayAEO]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEndOfYearPayAEO]
WHERE lngPKEndOfYearPayAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEndOfYearPayAEO]
AS
DELETE FROM [dbo].[tblEndOfYearPayAEO]
GO

CREATE PROCEDURE [dbo].[spInsertEndOfYearPayAEO]
    @lngFKEmployeeAEO [int]
AS
INSERT INTO [dbo].[tblEndOfYearPayAEO] (lngFKEmployeeAEO)
VALUES (@lngFKEmployeeAEO)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEndOfYearPayAEO]
    @lngPK [int],
    @lngFKEmployeeAEO [int]
AS
UPDATE [dbo].[tblEndOfYearPayAEO]
SET lngFKEmployeeAEO = @lngFKEmployeeAEO
WHERE lngPKEndOfYearPayAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEndOfYearPayAEOByEmployeeAEO]
    @lngFK [int]
AS
SELECT lngPKEndOfYearPayAEO,
       lngFKEmployeeAEO
FROM [dbo].[tblEndOfYearPayAEO]
WHERE lngFKEmployeeAEO = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEndOfYearPayAEOByEmployeeAEO]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEndOfYearPayAEO]
WHERE lngFKEmployeeAEO = @lngFK
GO
