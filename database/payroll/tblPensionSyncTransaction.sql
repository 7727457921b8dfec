-- tblPensionSyncTransaction: the pension sync transaction rows, with the procedures of clsDALPensionSyncTransaction.

CREATE TABLE [dbo].[tblPensionSyncTransaction](
    [lngPKPensionSyncTransaction] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngPayWM] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngenmStatus] [int] NOT NULL DEFAULT 0,
    [blnMembershipSubmitted] [bit] NOT NULL DEFAULT 0,
    [blnContributionSubmitted] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPensionSyncTransaction] PRIMARY KEY ([lngPKPensionSyncTransaction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionSyncTransaction]
    @lngPK [int]
AS
SELECT lngPKPensionSyncTransaction,
       lngFKCompany,
       lngPayWM,
       lngFKLUPayFrequency,
       lngenmStatus,
       blnMembershipSubmitted,
       blnContributionSubmitted
FROM [dbo].[tblPensionSyncTransaction]
WHERE lngPKPensionSyncTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionSyncTransaction]
AS
SELECT lngPKPensionSyncTransaction,
       lngFKCompany,
       lngPayWM,
       lngFKLUPayFrequency,
       lngenmStatus,
       blnMembershipSubmitted,
       blnContributionSubmitted
FROM [dbo].[tblPensionSyncTransaction]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionSyncTransaction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionSyncTransaction]
WHERE lngPKPensionSyncTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionSyncTransaction]
AS
DELETE FROM [dbo].[tblPensionSyncTransaction]
GO

CREATE PROCEDURE [dbo].[spInsertPensionSyncTransaction]
    @lngFKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int],
    @lngenmStatus [int],
    @blnMembershipSubmitted [bit],
    @blnContributionSubmitted [bit]
AS
INSERT INTO [dbo].[tblPensionSyncTransaction] (lngFKCompany, lngPayWM, lngFKLUPayFrequency, lngenmStatus, blnMembershipSubmitted, blnContributionSubmitted)
VALUES (@lngFKCompany, @lngPayWM, @lngFKLUPayFrequency, @lngenmStatus, @blnMembershipSubmitted, @blnContributionSubmitted)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionSyncTransaction]
    @lngPK [int],
    @lngFKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int],
    @lngenmStatus [int],
    @blnMembershipSubmitted [bit],
    @blnContributionSubmitted [bit]
AS
UPDATE [dbo].[tblPensionSyncTransaction]
SET lngFKCompany = @lngFKCompany,
    lngPayWM = @lngPayWM,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngenmStatus = @lngenmStatus,
    blnMembershipSubmitted = @blnMembershipSubmitted,
    blnContributionSubmitted = @blnContributionSubmitted
WHERE lngPKPensionSyncTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPendingPensionSyncTransactionByCompanyPayPeriod]
    @lngPKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int]
AS
SELECT lngPKPensionSyncTransaction,
       lngFKCompany,
       lngPayWM,
       lngFKLUPayFrequency,
       lngenmStatus,
       blnMembershipSubmitted,
       blnContributionSubmitted
FROM [dbo].[tblPensionSyncTransaction]
WHERE lngFKCompany = @lngPKCompany AND lngPayWM = @lngPayWM AND lngFKLUPayFrequency = @lngFKLUPayFrequency
    AND (blnMembershipSubmitted = 0 OR blnContributionSubmitted = 0)
GO

CREATE PROCEDURE [dbo].[spxSelectPensionSyncTransactionByStatus]
    @lngenmStatus [int]
AS
SELECT t.*, c.strCompanyName
FROM [dbo].[tblPensionSyncTransaction] t
INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = t.lngFKCompany
WHERE t.lngenmStatus = @lngenmStatus
GO

CREATE PROCEDURE [dbo].[spxSelectPensionSyncTransactionByPKCompany]
    @lngPK [int]
AS
SELECT lngPKPensionSyncTransaction,
       lngFKCompany,
       lngPayWM,
       lngFKLUPayFrequency,
       lngenmStatus,
       blnMembershipSubmitted,
       blnContributionSubmitted
FROM [dbo].[tblPensionSyncTransaction]
WHERE lngFKCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spxUpdatePensionSyncContributionSubmissionSuccessStatus]
    @lngPKPensionSyncTransaction [int]
AS
UPDATE [dbo].[tblPensionSyncTransaction]
SET blnContributionSubmitted = 1 WHERE lngPKPensionSyncTransaction = @lngPKPensionSyncTransaction
GO

CREATE PROCEDURE [dbo].[spxUpdatePensionSyncMembershipSubmissionSuccessStatus]
    @lngPKPensionSyncTransaction [int]
AS
UPDATE [dbo].[tblPensionSyncTransaction]
SET blnMembershipSubmitted = 1 WHERE lngPKPensionSyncTransaction = @lngPKPensionSyncTransaction
GO
