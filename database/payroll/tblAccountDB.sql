-- tblAccountDB: the account DB rows, with the procedures of clsDALAccountDB.

CREATE TABLE [dbo].[tblAccountDB](
    [lngPKAccountDB] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAccount] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKAccountDB] PRIMARY KEY ([lngPKAccountDB])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AccountDB]
    @lngPK [int]
AS
SELECT lngPKAccountDB,
       lngFKAccount
FROM [dbo].[tblAccountDB]
WHERE lngPKAccountDB = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAccountDB]
AS
SELECT lngPKAccountDB,
       lngFKAccount
FROM [dbo].[tblAccountDB]
GO

CREATE PROCEDURE [dbo].[spDelete1AccountDB]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAccountDB]
WHERE lngPKAccountDB = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAccountDB]
AS
DELETE FROM [dbo].[tblAccountDB]
GO

CREATE PROCEDURE [dbo].[spInsertAccountDB]
    @lngFKAccount [int]
AS
INSERT INTO [dbo].[tblAccountDB] (lngFKAccount)
VALUES (@lngFKAccount)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAccountDB]
    @lngPK [int],
    @lngFKAccount [int]
AS
UPDATE [dbo].[tblAccountDB]
SET lngFKAccount = @lngFKAccount
WHERE lngPKAccountDB = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAccountDBByAccount]
    @lngFK [int]
AS
SELECT lngPKAccountDB,
       lngFKAccount
FROM [dbo].[tblAccountDB]
WHERE lngFKAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAccountDBByAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAccountDB]
WHERE lngFKAccount = @lngFK
GO
