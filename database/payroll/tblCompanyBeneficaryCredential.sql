-- tblCompanyBeneficaryCredential: the company beneficary credential rows, with the procedures of clsDALCompanyBeneficaryCredential.

CREATE TABLE [dbo].[tblCompanyBeneficaryCredential](
    [lngPKCompanyBeneficaryCredential] [int] IDENTITY(1,1) NOT NULL,
    [lngFKBeneficiary] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKCredential] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyBeneficaryCredential] PRIMARY KEY ([lngPKCompanyBeneficaryCredential])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyBeneficaryCredential]
    @lngPK [int]
AS
SELECT lngPKCompanyBeneficaryCredential,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKCredential
FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngPKCompanyBeneficaryCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyBeneficaryCredential]
AS
SELECT lngPKCompanyBeneficaryCredential,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKCredential
FROM [dbo].[tblCompanyBeneficaryCredential]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyBeneficaryCredential]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngPKCompanyBeneficaryCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyBeneficaryCredential]
AS
DELETE FROM [dbo].[tblCompanyBeneficaryCredential]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyBeneficaryCredential]
    @lngFKBeneficiary [int],
    @lngFKCompany [int],
    @lngFKCredential [int]
AS
INSERT INTO [dbo].[tblCompanyBeneficaryCredential] (lngFKBeneficiary, lngFKCompany, lngFKCredential)
VALUES (@lngFKBeneficiary, @lngFKCompany, @lngFKCredential)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyBeneficaryCredential]
    @lngPK [int],
    @lngFKBeneficiary [int],
    @lngFKCompany [int],
    @lngFKCredential [int]
AS
UPDATE [dbo].[tblCompanyBeneficaryCredential]
SET lngFKBeneficiary = @lngFKBeneficiary,
    lngFKCompany = @lngFKCompany,
    lngFKCredential = @lngFKCredential
WHERE lngPKCompanyBeneficaryCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyBeneficaryCredentialByBeneficiary]
    @lngFK [int]
AS
SELECT lngPKCompanyBeneficaryCredential,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKCredential
FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyBeneficaryCredentialByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyBeneficaryCredential,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKCredential
FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyBeneficaryCredentialByCredential]
    @lngFK [int]
AS
SELECT lngPKCompanyBeneficaryCredential,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKCredential
FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngFKCredential = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyBeneficaryCredentialByBeneficiary]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyBeneficaryCredentialByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyBeneficaryCredentialByCredential]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyBeneficaryCredential]
WHERE lngFKCredential = @lngFK
GO
