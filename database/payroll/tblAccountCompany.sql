-- tblAccountCompany: the account company rows, with the procedures of clsDALAccountCompany.

CREATE TABLE [dbo].[tblAccountCompany](
    [lngPKAccountCompany] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAccount] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKAccountCompany] PRIMARY KEY ([lngPKAccountCompany])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AccountCompany]
    @lngPK [int]
AS
SELECT lngPKAccountCompany,
       lngFKAccount,
       lngFKCompany
FROM [dbo].[tblAccountCompany]
WHERE lngPKAccountCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAccountCompany]
AS
SELECT lngPKAccountCompany,
       lngFKAccount,
       lngFKCompany
FROM [dbo].[tblAccountCompany]
GO

CREATE PROCEDURE [dbo].[spDelete1AccountCompany]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAccountCompany]
WHERE lngPKAccountCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAccountCompany]
AS
DELETE FROM [dbo].[tblAccountCompany]
GO

CREATE PROCEDURE [dbo].[spInsertAccountCompany]
    @lngFKAccount [int],
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblAccountCompany] (lngFKAccount, lngFKCompany)
VALUES (@lngFKAccount, @lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAccountCompany]
    @lngPK [int],
    @lngFKAccount [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblAccountCompany]
SET lngFKAccount = @lngFKAccount,
    lngFKCompany = @lngFKCompany
WHERE lngPKAccountCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAccountCompanyByAccount]
    @lngFK [int]
AS
SELECT lngPKAccountCompany,
       lngFKAccount,
       lngFKCompany
FROM [dbo].[tblAccountCompany]
WHERE lngFKAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAccountCompanyByCompany]
    @lngFK [int]
AS
SELECT lngPKAccountCompany,
       lngFKAccount,
       lngFKCompany
FROM [dbo].[tblAccountCompany]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAccountCompanyByAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAccountCompany]
WHERE lngFKAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAccountCompanyByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAccountCompany]
WHERE lngFKCompany = @lngFK
GO
