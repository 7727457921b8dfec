-- tblPortalLocation: the portal's Location rows, with the procedures of clsDALPortalLocation.

CREATE TABLE [dbo].[tblPortalLocation](
    [lngWPKPortalLocation] [bigint] IDENTITY(1,1) NOT NULL,
    [lngPKPortalLocation] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalCompany] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strLocationGLCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strLocationName] [nvarchar](255) NOT NULL DEFAULT '',
    [strShortCode] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalLocation] PRIMARY KEY ([lngWPKPortalLocation])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalLocation]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalLocation,
       lngPKPortalLocation,
       lngWFKPortalCompany,
       lngWFKPortalRegistration,
       strLocationGLCode,
       strLocationName,
       strShortCode
FROM [dbo].[tblPortalLocation]
WHERE lngWPKPortalLocation = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalLocation]
AS
SELECT lngWPKPortalLocation,
       lngPKPortalLocation,
       lngWFKPortalCompany,
       lngWFKPortalRegistration,
       strLocationGLCode,
       strLocationName,
       strShortCode
FROM [dbo].[tblPortalLocation]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalLocation]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalLocation]
WHERE lngWPKPortalLocation = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalLocation]
AS
DELETE FROM [dbo].[tblPortalLocation]
GO

CREATE PROCEDURE [dbo].[spInsertPortalLocation]
    @lngPKPortalLocation [int],
    @lngWFKPortalCompany [bigint],
    @strLocationName [nvarchar](255),
    @strShortCode [nvarchar](255),
    @strLocationGLCode [nvarchar](255),
    @lngWFKPortalRegistration [bigint]
AS
INSERT INTO [dbo].[tblPortalLocation] (lngPKPortalLocation, lngWFKPortalCompany, strLocationName, strShortCode, strLocationGLCode, lngWFKPortalRegistration)
VALUES (@lngPKPortalLocation, @lngWFKPortalCompany, @strLocationName, @strShortCode, @strLocationGLCode, @lngWFKPortalRegistration)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalLocation]
    @lngWPK [bigint],
    @lngPKPortalLocation [int],
    @lngWFKPortalCompany [bigint],
    @strLocationName [nvarchar](255),
    @strShortCode [nvarchar](255),
    @strLocationGLCode [nvarchar](255),
    @lngWFKPortalRegistration [bigint]
AS
UPDATE [dbo].[tblPortalLocation]
SET lngPKPortalLocation = @lngPKPortalLocation,
    lngWFKPortalCompany = @lngWFKPortalCompany,
    strLocationName = @strLocationName,
    strShortCode = @strShortCode,
    strLocationGLCode = @strLocationGLCode,
    lngWFKPortalRegistration = @lngWFKPortalRegistration
WHERE lngWPKPortalLocation = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalLocationByPortalCompany]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalLocation,
       lngPKPortalLocation,
       lngWFKPortalCompany,
       lngWFKPortalRegistration,
       strLocationGLCode,
       strLocationName,
       strShortCode
FROM [dbo].[tblPortalLocation]
WHERE lngWFKPortalCompany = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalLocationByPortalCompany]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalLocation]
WHERE lngWFKPortalCompany = @lngWFK
GO
