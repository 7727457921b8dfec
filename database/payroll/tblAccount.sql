-- tblAccount: the account rows, with the procedures of clsDALAccount.

CREATE TABLE [dbo].[tblAccount](
    [lngPKAccount] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCredential] [int] NOT NULL DEFAULT 0,
    [lngenmAccountType] [int] NOT NULL DEFAULT 0,
    [strIdentifier] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKAccount] PRIMARY KEY ([lngPKAccount])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Account]
    @lngPK [int]
AS
SELECT lngPKAccount,
       lngFKCredential,
       lngenmAccountType,
       strIdentifier
FROM [dbo].[tblAccount]
WHERE lngPKAccount = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAccount]
AS
SELECT lngPKAccount,
       lngFKCredential,
       lngenmAccountType,
       strIdentifier
FROM [dbo].[tblAccount]
GO

CREATE PROCEDURE [dbo].[spDelete1Account]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAccount]
WHERE lngPKAccount = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAccount]
AS
DELETE FROM [dbo].[tblAccount]
GO

CREATE PROCEDURE [dbo].[spInsertAccount]
    @lngFKCredential [int],
    @lngenmAccountType [int],
    @strIdentifier [nvarchar](255)
AS
INSERT INTO [dbo].[tblAccount] (lngFKCredential, lngenmAccountType, strIdentifier)
VALUES (@lngFKCredential, @lngenmAccountType, @strIdentifier)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAccount]
    @lngPK [int],
    @lngFKCredential [int],
    @lngenmAccountType [int],
    @strIdentifier [nvarchar](255)
AS
UPDATE [dbo].[tblAccount]
SET lngFKCredential = @lngFKCredential,
    lngenmAccountType = @lngenmAccountType,
    strIdentifier = @strIdentifier
WHERE lngPKAccount = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAccountByCredential]
    @lngFK [int]
AS
SELECT lngPKAccount,
       lngFKCredential,
       lngenmAccountType,
       strIdentifier
FROM [dbo].[tblAccount]
WHERE lngFKCredential = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectAccountsByBureau]
    @lngFKBureau [int]
AS
SELECT a.lngPKAccount, a.lngFKCredential, a.lngenmAccountType, a.strIdentifier, c.strUsername, ab.lngFKBureau
FROM [dbo].[tblAccount] a
INNER JOIN [dbo].[tblAccountBureau] ab ON ab.lngFKAccount = a.lngPKAccount
LEFT JOIN [dbo].[tblCredential] c ON c.lngPKCredential = a.lngFKCredential
WHERE ab.lngFKBureau = @lngFKBureau
GO

CREATE PROCEDURE [dbo].[spxSelectAccountsByCompany]
    @lngFKCompany [int]
AS
SELECT a.lngPKAccount, a.lngFKCredential, a.lngenmAccountType, a.strIdentifier, c.strUsername, ac.lngFKCompany
FROM [dbo].[tblAccount] a
INNER JOIN [dbo].[tblAccountCompany] ac ON ac.lngFKAccount = a.lngPKAccount
LEFT JOIN [dbo].[tblCredential] c ON c.lngPKCredential = a.lngFKCredential
WHERE ac.lngFKCompany = @lngFKCompany
GO

CREATE PROCEDURE [dbo].[spxSelectAccountsByDB]
AS
SELECT a.lngPKAccount, a.lngFKCredential, a.lngenmAccountType, a.strIdentifier, c.strUsername
FROM [dbo].[tblAccount] a
INNER JOIN [dbo].[tblAccountDB] ad ON ad.lngFKAccount = a.lngPKAccount
LEFT JOIN [dbo].[tblCredential] c ON c.lngPKCredential = a.lngFKCredential
GO

CREATE PROCEDURE [dbo].[spxSelectAccountLoginByAccountTypeForCompany]
    @lngFKCompany [int],
    @lngenmAccountType [int]
AS
SELECT a.lngPKAccount, a.lngenmAccountType, a.strIdentifier, c.lngPKCredential, c.strUsername, c.strPassword
FROM [dbo].[tblAccount] a
INNER JOIN [dbo].[tblAccountCompany] ac ON ac.lngFKAccount = a.lngPKAccount
INNER JOIN [dbo].[tblCredential] c ON c.lngPKCredential = a.lngFKCredential
WHERE ac.lngFKCompany = @lngFKCompany AND a.lngenmAccountType = @lngenmAccountType
GO

CREATE PROCEDURE [dbo].[spxSelectAccountLoginForPortal]
    @lngenmAccountType [int]
AS
SELECT a.lngPKAccount, a.lngenmAccountType, c.lngPKCredential, c.strUsername, c.strPassword
FROM [dbo].[tblAccount] a
INNER JOIN [dbo].[tblAccountDB] ad ON ad.lngFKAccount = a.lngPKAccount
INNER JOIN [dbo].[tblCredential] c ON c.lngPKCredential = a.lngFKCredential
WHERE a.lngenmAccountType = @lngenmAccountType
GO

CREATE PROCEDURE [dbo].[spxSelectPensionSyncIntermediary]
AS
SELECT a.lngPKAccount, a.strIdentifier
FROM [dbo].[tblAccount] a
INNER JOIN [dbo].[tblAccountDB] ad ON ad.lngFKAccount = a.lngPKAccount
WHERE ISNULL(a.strIdentifier, '') <> ''
GO
