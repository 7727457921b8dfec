-- tblPensionSyncSubmissionCompanyLink: the pension sync submission company link rows, with the procedures of clsDALPensionSyncSubmissionCompanyLink.

CREATE TABLE [dbo].[tblPensionSyncSubmissionCompanyLink](
    [lngPKPensionSyncSubmissionCompanyLink] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKPensionSyncTransaction] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPensionSyncSubmissionCompanyLink] PRIMARY KEY ([lngPKPensionSyncSubmissionCompanyLink])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionSyncSubmissionCompanyLink]
    @lngPK [int]
AS
SELECT lngPKPensionSyncSubmissionCompanyLink,
       lngFKCompany,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionCompanyLink]
WHERE lngPKPensionSyncSubmissionCompanyLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionSyncSubmissionCompanyLink]
AS
SELECT lngPKPensionSyncSubmissionCompanyLink,
       lngFKCompany,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionCompanyLink]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionSyncSubmissionCompanyLink]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionSyncSubmissionCompanyLink]
WHERE lngPKPensionSyncSubmissionCompanyLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionSyncSubmissionCompanyLink]
AS
DELETE FROM [dbo].[tblPensionSyncSubmissionCompanyLink]
GO

CREATE PROCEDURE [dbo].[spInsertPensionSyncSubmissionCompanyLink]
    @lngFKCompany [int],
    @lngFKPensionSyncTransaction [int]
AS
INSERT INTO [dbo].[tblPensionSyncSubmissionCompanyLink] (lngFKCompany, lngFKPensionSyncTransaction)
VALUES (@lngFKCompany, @lngFKPensionSyncTransaction)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionSyncSubmissionCompanyLink]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKPensionSyncTransaction [int]
AS
UPDATE [dbo].[tblPensionSyncSubmissionCompanyLink]
SET lngFKCompany = @lngFKCompany,
    lngFKPensionSyncTransaction = @lngFKPensionSyncTransaction
WHERE lngPKPensionSyncSubmissionCompanyLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionSyncSubmissionCompanyLinkByCompany]
    @lngFK [int]
AS
SELECT lngPKPensionSyncSubmissionCompanyLink,
       lngFKCompany,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionCompanyLink]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionSyncSubmissionCompanyLinkByPensionSyncTransaction]
    @lngFK [int]
AS
SELECT lngPKPensionSyncSubmissionCompanyLink,
       lngFKCompany,
       lngFKPensionSyncTransaction
FROM [dbo].[tblPensionSyncSubmissionCompanyLink]
WHERE lngFKPensionSyncTransaction = @lngFK
GO
