-- tblPortalUserToCompany: the portal's UserToCompany rows, with the procedures of clsDALPortalUserToCompany.

CREATE TABLE [dbo].[tblPortalUserToCompany](
    [lngWPKPortalUserToCompany] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalUser] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalCompany] [bigint] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalUserToCompany] PRIMARY KEY ([lngWPKPortalUserToCompany])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalUserToCompany]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalUserToCompany,
       lngWFKPortalUser,
       lngWFKPortalCompany
FROM [dbo].[tblPortalUserToCompany]
WHERE lngWPKPortalUserToCompany = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalUserToCompany]
AS
SELECT lngWPKPortalUserToCompany,
       lngWFKPortalUser,
       lngWFKPortalCompany
FROM [dbo].[tblPortalUserToCompany]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalUserToCompany]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserToCompany]
WHERE lngWPKPortalUserToCompany = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalUserToCompany]
AS
DELETE FROM [dbo].[tblPortalUserToCompany]
GO

CREATE PROCEDURE [dbo].[spInsertPortalUserToCompany]
    @lngWFKPortalUser [bigint],
    @lngWFKPortalCompany [bigint]
AS
INSERT INTO [dbo].[tblPortalUserToCompany] (lngWFKPortalUser, lngWFKPortalCompany)
VALUES (@lngWFKPortalUser, @lngWFKPortalCompany)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalUserToCompany]
    @lngWPK [bigint],
    @lngWFKPortalUser [bigint],
    @lngWFKPortalCompany [bigint]
AS
UPDATE [dbo].[tblPortalUserToCompany]
SET lngWFKPortalUser = @lngWFKPortalUser,
    lngWFKPortalCompany = @lngWFKPortalCompany
WHERE lngWPKPortalUserToCompany = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalUserToCompanyByPortalCompany]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalUserToCompany,
       lngWFKPortalUser,
       lngWFKPortalCompany
FROM [dbo].[tblPortalUserToCompany]
WHERE lngWFKPortalCompany = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalUserToCompanyByPortalUser]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalUserToCompany,
       lngWFKPortalUser,
       lngWFKPortalCompany
FROM [dbo].[tblPortalUserToCompany]
WHERE lngWFKPortalUser = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalUserToCompanyByPortalCompany]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserToCompany]
WHERE lngWFKPortalCompany = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalUserToCompanyByPortalUser]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserToCompany]
WHERE lngWFKPortalUser = @lngWFK
GO
