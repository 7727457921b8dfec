-- tblCISMonthlyReturn: the CIS monthly return rows, with the procedures of clsDALCISMonthlyReturn.

CREATE TABLE [dbo].[tblCISMonthlyReturn](
    [lngPKCISMonthlyReturn] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCISMonthlyReturn] PRIMARY KEY ([lngPKCISMonthlyReturn])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CISMonthlyReturn]
    @lngPK [int]
AS
SELECT lngPKCISMonthlyReturn,
       lngFKCompany
FROM [dbo].[tblCISMonthlyReturn]
WHERE lngPKCISMonthlyReturn = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCISMonthlyReturn]
AS
SELECT lngPKCISMonthlyReturn,
       lngFKCompany
FROM [dbo].[tblCISMonthlyReturn]
GO

CREATE PROCEDURE [dbo].[spDelete1CISMonthlyReturn]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCISMonthlyReturn]
WHERE lngPKCISMonthlyReturn = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCISMonthlyReturn]
AS
DELETE FROM [dbo].[tblCISMonthlyReturn]
GO

CREATE PROCEDURE [dbo].[spInsertCISMonthlyReturn]
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblCISMonthlyReturn] (lngFKCompany)
VALUES (@lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCISMonthlyReturn]
    @lngPK [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblCISMonthlyReturn]
SET lngFKCompany = @lngFKCompany
WHERE lngPKCISMonthlyReturn = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCISMonthlyReturnByCompany]
    @lngFK [int]
AS
SELECT lngPKCISMonthlyReturn,
       lngFKCompany
FROM [dbo].[tblCISMonthlyReturn]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCISMonthlyReturnByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCISMonthlyReturn]
WHERE lngFKCompany = @lngFK
GO
