-- tblNestSubmissionPayLink: the nest submission pay link rows, with the procedures of clsDALNestSubmissionPayLink.

CREATE TABLE [dbo].[tblNestSubmissionPayLink](
    [lngPKNestSubmissionPayLink] [int] IDENTITY(1,1) NOT NULL,
    [lngFKNestTransaction] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKNestSubmissionPayLink] PRIMARY KEY ([lngPKNestSubmissionPayLink])
)
GO

CREATE PROCEDURE [dbo].[spSelect1NestSubmissionPayLink]
    @lngPK [int]
AS
SELECT lngPKNestSubmissionPayLink,
       lngFKNestTransaction,
       lngFKPay
FROM [dbo].[tblNestSubmissionPayLink]
WHERE lngPKNestSubmissionPayLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNestSubmissionPayLink]
AS
SELECT lngPKNestSubmissionPayLink,
       lngFKNestTransaction,
       lngFKPay
FROM [dbo].[tblNestSubmissionPayLink]
GO

CREATE PROCEDURE [dbo].[spDelete1NestSubmissionPayLink]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNestSubmissionPayLink]
WHERE lngPKNestSubmissionPayLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNestSubmissionPayLink]
AS
DELETE FROM [dbo].[tblNestSubmissionPayLink]
GO

CREATE PROCEDURE [dbo].[spInsertNestSubmissionPayLink]
    @lngFKNestTransaction [int],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblNestSubmissionPayLink] (lngFKNestTransaction, lngFKPay)
VALUES (@lngFKNestTransaction, @lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNestSubmissionPayLink]
    @lngPK [int],
    @lngFKNestTransaction [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblNestSubmissionPayLink]
SET lngFKNestTransaction = @lngFKNestTransaction,
    lngFKPay = @lngFKPay
WHERE lngPKNestSubmissionPayLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNestSubmissionPayLinkByNestTransaction]
    @lngFK [int]
AS
SELECT lngPKNestSubmissionPayLink,
       lngFKNestTransaction,
       lngFKPay
FROM [dbo].[tblNestSubmissionPayLink]
WHERE lngFKNestTransaction = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNestSubmissionPayLinkByPay]
    @lngFK [int]
AS
SELECT lngPKNestSubmissionPayLink,
       lngFKNestTransaction,
       lngFKPay
FROM [dbo].[tblNestSubmissionPayLink]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNestSubmissionPayLinkByNestTransaction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNestSubmissionPayLink]
WHERE lngFKNestTransaction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNestSubmissionPayLinkByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNestSubmissionPayLink]
WHERE lngFKPay = @lngFK
GO
