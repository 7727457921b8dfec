-- tblPortalTransaction: the portal transaction rows, with the procedures of clsDALPortalTransaction.

CREATE TABLE [dbo].[tblPortalTransaction](
    [lngPKPortalTransaction] [int] IDENTITY(1,1) NOT NULL,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    [strURI] [nvarchar](255) NOT NULL DEFAULT '',
    [strDataSent] [nvarchar](max) NOT NULL DEFAULT '',
    [strDataReceived] [nvarchar](max) NOT NULL DEFAULT '',
    [strToken] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPortalTransaction] PRIMARY KEY ([lngPKPortalTransaction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalTransaction]
    @lngPK [int]
AS
SELECT lngPKPortalTransaction,
       lngFKUser,
       strURI,
       strDataSent,
       strDataReceived,
       strToken
FROM [dbo].[tblPortalTransaction]
WHERE lngPKPortalTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalTransaction]
AS
SELECT lngPKPortalTransaction,
       lngFKUser,
       strURI,
       strDataSent,
       strDataReceived,
       strToken
FROM [dbo].[tblPortalTransaction]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalTransaction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPortalTransaction]
WHERE lngPKPortalTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalTransaction]
AS
DELETE FROM [dbo].[tblPortalTransaction]
GO

CREATE PROCEDURE [dbo].[spInsertPortalTransaction]
    @lngFKUser [int],
    @strURI [nvarchar](255),
    @strDataSent [nvarchar](max),
    @strDataReceived [nvarchar](max),
    @strToken [nvarchar](255)
AS
INSERT INTO [dbo].[tblPortalTransaction] (lngFKUser, strURI, strDataSent, strDataReceived, strToken)
VALUES (@lngFKUser, @strURI, @strDataSent, @strDataReceived, @strToken)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalTransaction]
    @lngPK [int],
    @lngFKUser [int],
    @strURI [nvarchar](255),
    @strDataSent [nvarchar](max),
    @strDataReceived [nvarchar](max),
    @strToken [nvarchar](255)
AS
UPDATE [dbo].[tblPortalTransaction]
SET lngFKUser = @lngFKUser,
    strURI = @strURI,
    strDataSent = @strDataSent,
    strDataReceived = @strDataReceived,
    strToken = @strToken
WHERE lngPKPortalTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalTransactionByUser]
    @lngFK [int]
AS
SELECT lngPKPortalTransaction,
       lngFKUser,
       strURI,
       strDataSent,
       strDataReceived,
       strToken
FROM [dbo].[tblPortalTransaction]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalTransactionByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalTransaction]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectMaxPortalTransaction]
AS
SELECT TOP 1 lngPKPortalTransaction,
             lngFKUser,
             strURI,
             strDataSent,
             strDataReceived,
             strToken
FROM [dbo].[tblPortalTransaction]
ORDER BY lngPKPortalTransaction DESC
GO
