-- tblAccountBureau: the account bureau rows, with the procedures of clsDALAccountBureau.

CREATE TABLE [dbo].[tblAccountBureau](
    [lngPKAccountBureau] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAccount] [int] NOT NULL DEFAULT 0,
    [lngFKBureau] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKAccountBureau] PRIMARY KEY ([lngPKAccountBureau])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AccountBureau]
    @lngPK [int]
AS
SELECT lngPKAccountBureau,
       lngFKAccount,
       lngFKBureau
FROM [dbo].[tblAccountBureau]
WHERE lngPKAccountBureau = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAccountBureau]
AS
SELECT lngPKAccountBureau,
       lngFKAccount,
       lngFKBureau
FROM [dbo].[tblAccountBureau]
GO

CREATE PROCEDURE [dbo].[spDelete1AccountBureau]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAccountBureau]
WHERE lngPKAccountBureau = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAccountBureau]
AS
DELETE FROM [dbo].[tblAccountBureau]
GO

CREATE PROCEDURE [dbo].[spInsertAccountBureau]
    @lngFKAccount [int],
    @lngFKBureau [int]
AS
INSERT INTO [dbo].[tblAccountBureau] (lngFKAccount, lngFKBureau)
VALUES (@lngFKAccount, @lngFKBureau)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAccountBureau]
    @lngPK [int],
    @lngFKAccount [int],
    @lngFKBureau [int]
AS
UPDATE [dbo].[tblAccountBureau]
SET lngFKAccount = @lngFKAccount,
    lngFKBureau = @lngFKBureau
WHERE lngPKAccountBureau = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAccountBureauByAccount]
    @lngFK [int]
AS
SELECT lngPKAccountBureau,
       lngFKAccount,
       lngFKBureau
FROM [dbo].[tblAccountBureau]
WHERE lngFKAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAccountBureauByBureau]
    @lngFK [int]
AS
SELECT lngPKAccountBureau,
       lngFKAccount,
       lngFKBureau
FROM [dbo].[tblAccountBureau]
WHERE lngFKBureau = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAccountBureauByAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAccountBureau]
WHERE lngFKAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAccountBureauByBureau]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAccountBureau]
WHERE lngFKBureau = @lngFK
GO
