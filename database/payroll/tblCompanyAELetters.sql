-- tblCompanyAELetters: the company AE letters rows, with the procedures of clsDALCompanyAELetters.

CREATE TABLE [dbo].[tblCompanyAELetters](
    [lngPKCompanyAELetters] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKEmpOptIn] [int] NOT NULL DEFAULT 0,
    [lngFKEmpOptOut] [int] NOT NULL DEFAULT 0,
    [lngFKGeneralAEQueries] [int] NOT NULL DEFAULT 0,
    [lngFKPensionFund] [int] NOT NULL DEFAULT 0,
    [lngFKSignatoryAELetters] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyAELetters] PRIMARY KEY ([lngPKCompanyAELetters])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyAELetters]
    @lngPK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngPKCompanyAELetters = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyAELetters]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyAELetters]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngPKCompanyAELetters = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyAELetters]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyAELetters]
    @lngFKCompany [int],
    @lngFKEmpOptIn [int],
    @lngFKEmpOptOut [int],
    @lngFKGeneralAEQueries [int],
    @lngFKPensionFund [int],
    @lngFKSignatoryAELetters [int]
AS
INSERT INTO [dbo].[tblCompanyAELetters] (lngFKCompany, lngFKEmpOptIn, lngFKEmpOptOut, lngFKGeneralAEQueries, lngFKPensionFund, lngFKSignatoryAELetters)
VALUES (@lngFKCompany, @lngFKEmpOptIn, @lngFKEmpOptOut, @lngFKGeneralAEQueries, @lngFKPensionFund, @lngFKSignatoryAELetters)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyAELetters]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKEmpOptIn [int],
    @lngFKEmpOptOut [int],
    @lngFKGeneralAEQueries [int],
    @lngFKPensionFund [int],
    @lngFKSignatoryAELetters [int]
AS
UPDATE [dbo].[tblCompanyAELetters]
SET lngFKCompany = @lngFKCompany,
    lngFKEmpOptIn = @lngFKEmpOptIn,
    lngFKEmpOptOut = @lngFKEmpOptOut,
    lngFKGeneralAEQueries = @lngFKGeneralAEQueries,
    lngFKPensionFund = @lngFKPensionFund,
    lngFKSignatoryAELetters = @lngFKSignatoryAELetters
WHERE lngPKCompanyAELetters = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAELettersByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAELettersByEmpOptIn]
    @lngFK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngFKEmpOptIn = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAELettersByEmpOptOut]
    @lngFK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngFKEmpOptOut = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAELettersByGeneralAEQueries]
    @lngFK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngFKGeneralAEQueries = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAELettersByPensionFund]
    @lngFK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAELettersBySignatoryAELetters]
    @lngFK [int]
AS
SELECT lngPKCompanyAELetters,
       lngFKCompany,
       lngFKEmpOptIn,
       lngFKEmpOptOut,
       lngFKGeneralAEQueries,
       lngFKPensionFund,
       lngFKSignatoryAELetters
FROM [dbo].[tblCompanyAELetters]
WHERE lngFKSignatoryAELetters = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAELettersByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAELettersByEmpOptIn]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngFKEmpOptIn = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAELettersByEmpOptOut]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngFKEmpOptOut = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAELettersByGeneralAEQueries]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngFKGeneralAEQueries = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAELettersByPensionFund]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAELettersBySignatoryAELetters]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAELetters]
WHERE lngFKSignatoryAELetters = @lngFK
GO
