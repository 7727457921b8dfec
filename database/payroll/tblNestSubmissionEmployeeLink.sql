-- tblNestSubmissionEmployeeLink: the nest submission employee link rows, with the procedures of clsDALNestSubmissionEmployeeLink.

CREATE TABLE [dbo].[tblNestSubmissionEmployeeLink](
    [lngPKNestSubmissionEmployeeLink] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKNestTransaction] [int] NOT NULL DEFAULT 0,
    [lngPKNestEmployeeLink] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKNestSubmissionEmployeeLink] PRIMARY KEY ([lngPKNestSubmissionEmployeeLink])
)
GO

CREATE PROCEDURE [dbo].[spSelect1NestSubmissionEmployeeLink]
    @lngPK [int]
AS
SELECT lngPKNestSubmissionEmployeeLink,
       lngFKEmployee,
       lngFKNestTransaction,
       lngPKNestEmployeeLink
FROM [dbo].[tblNestSubmissionEmployeeLink]
WHERE lngPKNestSubmissionEmployeeLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNestSubmissionEmployeeLink]
AS
SELECT lngPKNestSubmissionEmployeeLink,
       lngFKEmployee,
       lngFKNestTransaction,
       lngPKNestEmployeeLink
FROM [dbo].[tblNestSubmissionEmployeeLink]
GO

CREATE PROCEDURE [dbo].[spDelete1NestSubmissionEmployeeLink]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNestSubmissionEmployeeLink]
WHERE lngPKNestSubmissionEmployeeLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNestSubmissionEmployeeLink]
AS
DELETE FROM [dbo].[tblNestSubmissionEmployeeLink]
GO

CREATE PROCEDURE [dbo].[spInsertNestSubmissionEmployeeLink]
    @lngFKEmployee [int],
    @lngFKNestTransaction [int],
    @lngPKNestEmployeeLink [int]
AS
INSERT INTO [dbo].[tblNestSubmissionEmployeeLink] (lngFKEmployee, lngFKNestTransaction, lngPKNestEmployeeLink)
VALUES (@lngFKEmployee, @lngFKNestTransaction, @lngPKNestEmployeeLink)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNestSubmissionEmployeeLink]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKNestTransaction [int],
    @lngPKNestEmployeeLink [int]
AS
UPDATE [dbo].[tblNestSubmissionEmployeeLink]
SET lngFKEmployee = @lngFKEmployee,
    lngFKNestTransaction = @lngFKNestTransaction,
    lngPKNestEmployeeLink = @lngPKNestEmployeeLink
WHERE lngPKNestSubmissionEmployeeLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNestSubmissionEmployeeLinkByEmployee]
    @lngFK [int]
AS
SELECT lngPKNestSubmissionEmployeeLink,
       lngFKEmployee,
       lngFKNestTransaction,
       lngPKNestEmployeeLink
FROM [dbo].[tblNestSubmissionEmployeeLink]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNestSubmissionEmployeeLinkByNestTransaction]
    @lngFK [int]
AS
SELECT lngPKNestSubmissionEmployeeLink,
       lngFKEmployee,
       lngFKNestTransaction,
       lngPKNestEmployeeLink
FROM [dbo].[tblNestSubmissionEmployeeLink]
WHERE lngFKNestTransaction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNestSubmissionEmployeeLinkByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNestSubmissionEmployeeLink]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNestSubmissionEmployeeLinkByNestTransaction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNestSubmissionEmployeeLink]
WHERE lngFKNestTransaction = @lngFK
GO
