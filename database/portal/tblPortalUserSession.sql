-- tblPortalUserSession: the portal's UserSession rows, with the procedures of clsDALPortalUserSession.

CREATE TABLE [dbo].[tblPortalUserSession](
    [lngWPKPortalUserSession] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalUser] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strEmailAddress] [nvarchar](255) NOT NULL DEFAULT '',
    [lngenmStatus] [int] NOT NULL DEFAULT 0,
    [strSessionToken] [nvarchar](255) NOT NULL DEFAULT '',
    [strRefreshToken] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalUserSession] PRIMARY KEY ([lngWPKPortalUserSession])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalUserSession]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalUserSession,
       lngWFKPortalUser,
       lngWFKPortalRegistration,
       strEmailAddress,
       lngenmStatus,
       strSessionToken,
       strRefreshToken
FROM [dbo].[tblPortalUserSession]
WHERE lngWPKPortalUserSession = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalUserSession]
AS
SELECT lngWPKPortalUserSession,
       lngWFKPortalUser,
       lngWFKPortalRegistration,
       strEmailAddress,
       lngenmStatus,
       strSessionToken,
       strRefreshToken
FROM [dbo].[tblPortalUserSession]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalUserSession]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserSession]
WHERE lngWPKPortalUserSession = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalUserSession]
AS
DELETE FROM [dbo].[tblPortalUserSession]
GO

CREATE PROCEDURE [dbo].[spInsertPortalUserSession]
    @lngWFKPortalUser [bigint],
    @lngWFKPortalRegistration [bigint],
    @strEmailAddress [nvarchar](255),
    @lngenmStatus [int],
    @strSessionToken [nvarchar](255),
    @strRefreshToken [nvarchar](255)
AS
INSERT INTO [dbo].[tblPortalUserSession] (lngWFKPortalUser, lngWFKPortalRegistration, strEmailAddress, lngenmStatus, strSessionToken, strRefreshToken)
VALUES (@lngWFKPortalUser, @lngWFKPortalRegistration, @strEmailAddress, @lngenmStatus, @strSessionToken, @strRefreshToken)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalUserSession]
    @lngWPK [bigint],
    @lngWFKPortalUser [bigint],
    @lngWFKPortalRegistration [bigint],
    @strEmailAddress [nvarchar](255),
    @lngenmStatus [int],
    @strSessionToken [nvarchar](255),
    @strRefreshToken [nvarchar](255)
AS
UPDATE [dbo].[tblPortalUserSession]
SET lngWFKPortalUser = @lngWFKPortalUser,
    lngWFKPortalRegistration = @lngWFKPortalRegistration,
    strEmailAddress = @strEmailAddress,
    lngenmStatus = @lngenmStatus,
    strSessionToken = @strSessionToken,
    strRefreshToken = @strRefreshToken
WHERE lngWPKPortalUserSession = @lngWPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalUserSessionByEmailAddressAndStatus]
    @strEmailAddress [nvarchar](255),
    @lngenmStatus [int]
AS
SELECT lngWPKPortalUserSession,
       lngWFKPortalUser,
       lngWFKPortalRegistration,
       strEmailAddress,
       lngenmStatus,
       strSessionToken,
       strRefreshToken
FROM [dbo].[tblPortalUserSession]
WHERE strEmailAddress = @strEmailAddress AND lngenmStatus = @lngenmStatus
GO

-- The data layer names the refresh token parameter @lngRefreshToken.
CREATE PROCEDURE [dbo].[spxSelectPortalUserSessionByEmailAddressAndRefreshToken]
    @strEmailAddress [nvarchar](255),
    @lngRefreshToken [nvarchar](255)
AS
SELECT lngWPKPortalUserSession,
       lngWFKPortalUser,
       lngWFKPortalRegistration,
       strEmailAddress,
       lngenmStatus,
       strSessionToken,
       strRefreshToken
FROM [dbo].[tblPortalUserSession]
WHERE strEmailAddress = @strEmailAddress AND strRefreshToken = @lngRefreshToken
GO
