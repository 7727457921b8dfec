-- tblQPortalTransaction: the q portal transaction rows, with the procedures of clsDALQPortalTransaction.

CREATE TABLE [dbo].[tblQPortalTransaction](
    [lngPKQPortalTransaction] [int] IDENTITY(1,1) NOT NULL,
    [lngenmWebAPIMethod] [int] NOT NULL DEFAULT 0,
    [lngenmTransactionLocation] [int] NOT NULL DEFAULT 0,
    [strStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [strErrorCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strErrorMessage] [nvarchar](255) NOT NULL DEFAULT '',
    [strToken] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKQPortalTransaction] PRIMARY KEY ([lngPKQPortalTransaction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1QPortalTransaction]
    @lngPK [int]
AS
SELECT lngPKQPortalTransaction,
       lngenmWebAPIMethod,
       lngenmTransactionLocation,
       strStatus,
       strErrorCode,
       strErrorMessage,
       strToken
FROM [dbo].[tblQPortalTransaction]
WHERE lngPKQPortalTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllQPortalTransaction]
AS
SELECT lngPKQPortalTransaction,
       lngenmWebAPIMethod,
       lngenmTransactionLocation,
       strStatus,
       strErrorCode,
       strErrorMessage,
       strToken
FROM [dbo].[tblQPortalTransaction]
GO

CREATE PROCEDURE [dbo].[spDelete1QPortalTransaction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblQPortalTransaction]
WHERE lngPKQPortalTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllQPortalTransaction]
AS
DELETE FROM [dbo].[tblQPortalTransaction]
GO

CREATE PROCEDURE [dbo].[spInsertQPortalTransaction]
    @lngenmWebAPIMethod [int],
    @lngenmTransactionLocation [int],
    @strStatus [nvarchar](255),
    @strErrorCode [nvarchar](255),
    @strErrorMessage [nvarchar](255),
    @strToken [nvarchar](255)
AS
INSERT INTO [dbo].[tblQPortalTransaction] (lngenmWebAPIMethod, lngenmTransactionLocation, strStatus, strErrorCode, strErrorMessage, strToken)
VALUES (@lngenmWebAPIMethod, @lngenmTransactionLocation, @strStatus, @strErrorCode, @strErrorMessage, @strToken)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateQPortalTransaction]
    @lngPK [int],
    @lngenmWebAPIMethod [int],
    @lngenmTransactionLocation [int],
    @strStatus [nvarchar](255),
    @strErrorCode [nvarchar](255),
    @strErrorMessage [nvarchar](255),
    @strToken [nvarchar](255)
AS
UPDATE [dbo].[tblQPortalTransaction]
SET lngenmWebAPIMethod = @lngenmWebAPIMethod,
    lngenmTransactionLocation = @lngenmTransactionLocation,
    strStatus = @strStatus,
    strErrorCode = @strErrorCode,
    strErrorMessage = @strErrorMessage,
    strToken = @strToken
WHERE lngPKQPortalTransaction = @lngPK
GO
