-- tblCompanyLink: the company link rows, with the procedures of clsDALCompanyLink.

CREATE TABLE [dbo].[tblCompanyLink](
    [lngPKCompanyLink] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKCompanyLinkedTo] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyLink] PRIMARY KEY ([lngPKCompanyLink])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyLink]
    @lngPK [int]
AS
SELECT lngPKCompanyLink,
       lngFKCompany,
       lngFKCompanyLinkedTo
FROM [dbo].[tblCompanyLink]
WHERE lngPKCompanyLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyLink]
AS
SELECT lngPKCompanyLink,
       lngFKCompany,
       lngFKCompanyLinkedTo
FROM [dbo].[tblCompanyLink]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyLink]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyLink]
WHERE lngPKCompanyLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyLink]
AS
DELETE FROM [dbo].[tblCompanyLink]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyLink]
    @lngFKCompany [int],
    @lngFKCompanyLinkedTo [int]
AS
INSERT INTO [dbo].[tblCompanyLink] (lngFKCompany, lngFKCompanyLinkedTo)
VALUES (@lngFKCompany, @lngFKCompanyLinkedTo)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyLink]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKCompanyLinkedTo [int]
AS
UPDATE [dbo].[tblCompanyLink]
SET lngFKCompany = @lngFKCompany,
    lngFKCompanyLinkedTo = @lngFKCompanyLinkedTo
WHERE lngPKCompanyLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyLinkByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyLink,
       lngFKCompany,
       lngFKCompanyLinkedTo
FROM [dbo].[tblCompanyLink]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyLinkByCompanyLinkedTo]
    @lngFK [int]
AS
SELECT lngPKCompanyLink,
       lngFKCompany,
       lngFKCompanyLinkedTo
FROM [dbo].[tblCompanyLink]
WHERE lngFKCompanyLinkedTo = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyLinkByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyLink]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyLinkByCompanyLinkedTo]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyLink]
WHERE lngFKCompanyLinkedTo = @lngFK
GO
