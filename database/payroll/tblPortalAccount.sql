-- tblPortalAccount: the portal account rows, with the procedures of clsDALPortalAccount.

CREATE TABLE [dbo].[tblPortalAccount](
    [lngPKPortalAccount] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAEContact] [int] NOT NULL DEFAULT 0,
    [lngFKCredential] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPortalAccount] PRIMARY KEY ([lngPKPortalAccount])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalAccount]
    @lngPK [int]
AS
SELECT lngPKPortalAccount,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalAccount]
WHERE lngPKPortalAccount = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalAccount]
AS
SELECT lngPKPortalAccount,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalAccount]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalAccount]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPortalAccount]
WHERE lngPKPortalAccount = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalAccount]
AS
DELETE FROM [dbo].[tblPortalAccount]
GO

CREATE PROCEDURE [dbo].[spInsertPortalAccount]
    @lngFKAEContact [int],
    @lngFKCredential [int]
AS
INSERT INTO [dbo].[tblPortalAccount] (lngFKAEContact, lngFKCredential)
VALUES (@lngFKAEContact, @lngFKCredential)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalAccount]
    @lngPK [int],
    @lngFKAEContact [int],
    @lngFKCredential [int]
AS
UPDATE [dbo].[tblPortalAccount]
SET lngFKAEContact = @lngFKAEContact,
    lngFKCredential = @lngFKCredential
WHERE lngPKPortalAccount = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalAccountByAEContact]
    @lngFK [int]
AS
SELECT lngPKPortalAccount,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalAccount]
WHERE lngFKAEContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalAccountByCredential]
    @lngFK [int]
AS
SELECT lngPKPortalAccount,
       lngFKAEContact,
       lngFKCredential
FROM [dbo].[tblPortalAccount]
WHERE lngFKCredential = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalAccountByAEContact]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalAccount]
WHERE lngFKAEContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalAccountByCredential]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalAccount]
WHERE lngFKCredential = @lngFK
GO
