-- tblPensionSyncSubmissionPayLink: the pension sync submission pay link rows, with the procedures of clsDALPensionSyncSubmissionPayLink.

CREATE TABLE [dbo].[tblPensionSyncSubmissionPayLink](
    [lngPKPensionSyncSubmissionPayLink] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKPensionSyncTransaction] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPensionSyncSubmissionPayLink] PRIMARY KEY ([lngPKPensionSyncSubmissionPayLink])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionSyncSubmissionPayLink]
    @lngPK [int]
AS
SELECT lngPKPensionSyncSubmissionPayLink,
       lngFKPay,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionPayLink]
WHERE lngPKPensionSyncSubmissionPayLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionSyncSubmissionPayLink]
AS
SELECT lngPKPensionSyncSubmissionPayLink,
       lngFKPay,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionPayLink]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionSyncSubmissionPayLink]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionSyncSubmissionPayLink]
WHERE lngPKPensionSyncSubmissionPayLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionSyncSubmissionPayLink]
AS
DELETE FROM [dbo].[tblPensionSyncSubmissionPayLink]
GO

CREATE PROCEDURE [dbo].[spInsertPensionSyncSubmissionPayLink]
    @lngFKPay [int],
    @lngFKPensionSyncTransaction [int]
AS
INSERT INTO [dbo].[tblPensionSyncSubmissionPayLink] (lngFKPay, lngFKPensionSyncTransaction)
VALUES (@lngFKPay, @lngFKPensionSyncTransaction)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionSyncSubmissionPayLink]
    @lngPK [int],
    @lngFKPay [int],
    @lngFKPensionSyncTransaction [int]
AS
UPDATE [dbo].[tblPensionSyncSubmissionPayLink]
SET lngFKPay = @lngFKPay,
    lngFKPensionSyncTransaction = @lngFKPensionSyncTransaction
WHERE lngPKPensionSyncSubmissionPayLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionSyncSubmissionPayLinkByPay]
    @lngFK [int]
AS
SELECT lngPKPensionSyncSubmissionPayLink,
       lngFKPay,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionPayLink]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionSyncSubmissionPayLinkByPensionSyncTransaction]
    @lngFK [int]
AS
SELECT lngPKPensionSyncSubmissionPayLink,
       lngFKPay,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionPayLink]
WHERE lngFKPensionSyncTransaction = @lngFK
GO
