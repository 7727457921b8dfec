-- tblCompanyIndex: the company index rows, with the procedures of clsDALCompanyIndex.

CREATE TABLE [dbo].[tblCompanyIndex](
    [lngPKCompanyIndex] [int] IDENTITY(1,1) NOT NULL,
    [lngCompanyIndex] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyIndex] PRIMARY KEY ([lngPKCompanyIndex])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyIndex]
    @lngPK [int]
AS
SELECT lngPKCompanyIndex,
       lngFKCompany
FROM [dbo].[tblCompanyIndex]
WHERE lngPKCompanyIndex = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyIndex]
AS
SELECT lngPKCompanyIndex,
       lngFKCompany
FROM [dbo].[tblCompanyIndex]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyIndex]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyIndex]
WHERE lngPKCompanyIndex = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyIndex]
AS
DELETE FROM [dbo].[tblCompanyIndex]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyIndex]
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblCompanyIndex] (lngFKCompany)
VALUES (@lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyIndex]
    @lngPK [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblCompanyIndex]
SET lngFKCompany = @lngFKCompany
WHERE lngPKCompanyIndex = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyIndexByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyIndex,
       lngFKCompany
FROM [dbo].[tblCompanyIndex]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyIndexByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyIndex]
WHERE lngFKCompany = @lngFK
GO
