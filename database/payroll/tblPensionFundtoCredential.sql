-- tblPensionFundtoCredential: the pension fundto credential rows, with the procedures of clsDALPensionFundtoCredential.

CREATE TABLE [dbo].[tblPensionFundtoCredential](
    [lngPKPensionFundtoCredential] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCredential] [int] NOT NULL DEFAULT 0,
    [lngFKPensionFund] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPensionFundtoCredential] PRIMARY KEY ([lngPKPensionFundtoCredential])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionFundtoCredential]
    @lngPK [int]
AS
SELECT lngPKPensionFundtoCredential,
       lngFKCredential,
       lngFKPensionFund
FROM [dbo].[tblPensionFundtoCredential]
WHERE lngPKPensionFundtoCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionFundtoCredential]
AS
SELECT lngPKPensionFundtoCredential,
       lngFKCredential,
       lngFKPensionFund
FROM [dbo].[tblPensionFundtoCredential]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionFundtoCredential]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionFundtoCredential]
WHERE lngPKPensionFundtoCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionFundtoCredential]
AS
DELETE FROM [dbo].[tblPensionFundtoCredential]
GO

CREATE PROCEDURE [dbo].[spInsertPensionFundtoCredential]
    @lngFKCredential [int],
    @lngFKPensionFund [int]
AS
INSERT INTO [dbo].[tblPensionFundtoCredential] (lngFKCredential, lngFKPensionFund)
VALUES (@lngFKCredential, @lngFKPensionFund)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionFundtoCredential]
    @lngPK [int],
    @lngFKCredential [int],
    @lngFKPensionFund [int]
AS
UPDATE [dbo].[tblPensionFundtoCredential]
SET lngFKCredential = @lngFKCredential,
    lngFKPensionFund = @lngFKPensionFund
WHERE lngPKPensionFundtoCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundtoCredentialByCredential]
    @lngFK [int]
AS
SELECT lngPKPensionFundtoCredential,
       lngFKCredential,
       lngFKPensionFund
FROM [dbo].[tblPensionFundtoCredential]
WHERE lngFKCredential = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundtoCredentialByPensionFund]
    @lngFK [int]
AS
SELECT lngPKPensionFundtoCredential,
       lngFKCredential,
       lngFKPensionFund
FROM [dbo].[tblPensionFundtoCredential]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundtoCredentialByCredential]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFundtoCredential]
WHERE lngFKCredential = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundtoCredentialByPensionFund]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFundtoCredential]
WHERE lngFKPensionFund = @lngFK
GO
