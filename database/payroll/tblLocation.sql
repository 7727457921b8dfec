-- tblLocation: the location rows, with the procedures of clsDALLocation.

CREATE TABLE [dbo].[tblLocation](
    [lngPKLocation] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strLocationName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLocation] PRIMARY KEY ([lngPKLocation])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Location]
    @lngPK [int]
AS
SELECT lngPKLocation,
       lngFKCompany,
       strLocationName
FROM [dbo].[tblLocation]
WHERE lngPKLocation = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLocation]
AS
SELECT lngPKLocation,
       lngFKCompany,
       strLocationName
FROM [dbo].[tblLocation]
GO

CREATE PROCEDURE [dbo].[spDelete1Location]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLocation]
WHERE lngPKLocation = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLocation]
AS
DELETE FROM [dbo].[tblLocation]
GO

CREATE PROCEDURE [dbo].[spInsertLocation]
    @lngFKCompany [int],
    @strLocationName [nvarchar](255)
AS
INSERT INTO [dbo].[tblLocation] (lngFKCompany, strLocationName)
VALUES (@lngFKCompany, @strLocationName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLocation]
    @lngPK [int],
    @lngFKCompany [int],
    @strLocationName [nvarchar](255)
AS
UPDATE [dbo].[tblLocation]
SET lngFKCompany = @lngFKCompany,
    strLocationName = @strLocationName
WHERE lngPKLocation = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForLocationByCompany]
    @lngFK [int]
AS
SELECT lngPKLocation,
       lngFKCompany,
       strLocationName
FROM [dbo].[tblLocation]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForLocationByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblLocation]
WHERE lngFKCompany = @lngFK
GO

-- The portal reader: the view vwPortalLocation, written as a subquery, gives the columns of
-- dstxPortalLocation; the location rows carry no upload state, so all of a company's rows wait for upload.

CREATE PROCEDURE [dbo].[spxSelectPortalLocationPendingUploadByFKCompany]
    @lngFKCompany [int]
AS
SELECT lngPKLocation,
       lngFKCompany,
       strLocationName
FROM (SELECT *
    FROM [dbo].[tblLocation]) AS vwPortalLocation
WHERE lngFKCompany = @lngFKCompany
GO
