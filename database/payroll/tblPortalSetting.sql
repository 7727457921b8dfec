-- tblPortalSetting: the portal setting rows, with the procedures of clsDALPortalSetting.

CREATE TABLE [dbo].[tblPortalSetting](
    [lngPKPortalSetting] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAEContact] [int] NOT NULL DEFAULT 0,
    [lngFKCredential] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPortalSetting] PRIMARY KEY ([lngPKPortalSetting])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalSetting]
    @lngPK [int]
AS
SELECT lngPKPortalSetting,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalSetting]
WHERE lngPKPortalSetting = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalSetting]
AS
SELECT lngPKPortalSetting,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalSetting]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalSetting]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPortalSetting]
WHERE lngPKPortalSetting = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalSetting]
AS
DELETE FROM [dbo].[tblPortalSetting]
GO

CREATE PROCEDURE [dbo].[spInsertPortalSetting]
    @lngFKAEContact [int],
    @lngFKCredential [int]
AS
INSERT INTO [dbo].[tblPortalSetting] (lngFKAEContact, lngFKCredential)
VALUES (@lngFKAEContact, @lngFKCredential)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalSetting]
    @lngPK [int],
    @lngFKAEContact [int],
    @lngFKCredential [int]
AS
UPDATE [dbo].[tblPortalSetting]
SET lngFKAEContact = @lngFKAEContact,
    lngFKCredential = @lngFKCredential
WHERE lngPKPortalSetting = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalSettingByAEContact]
    @lngFK [int]
AS
SELECT lngPKPortalSetting,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalSetting]
WHERE lngFKAEContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalSettingByCredential]
    @lngFK [int]
AS
SELECT lngPKPortalSetting,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalSetting]
WHERE lngFKCredential = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalSettingByAEContact]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalSetting]
WHERE lngFKAEContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalSettingByCredential]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalSetting]
WHERE lngFKCredential = @lngFK
GO
