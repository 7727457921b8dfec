-- tblNestTransaction: the nest transaction rows, with the procedures of clsDALNestTransaction.

CREATE TABLE [dbo].[tblNestTransaction](
    [lngPKNestTransaction] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [dtmExpectedCompletionTime] [datetime] NOT NULL DEFAULT '19000101',
    [lngAcknowledgementID] [int] NOT NULL DEFAULT 0,
    [lngTaxPeriod] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngenmSubmissionType] [int] NOT NULL DEFAULT 0,
    [lngenmSubmissionStatus] [int] NOT NULL DEFAULT 0,
    [dtmDateCreated] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKNestTransaction] PRIMARY KEY ([lngPKNestTransaction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1NestTransaction]
    @lngPK [int]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngPKNestTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNestTransaction]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
GO

CREATE PROCEDURE [dbo].[spDelete1NestTransaction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNestTransaction]
WHERE lngPKNestTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNestTransaction]
AS
DELETE FROM [dbo].[tblNestTransaction]
GO

CREATE PROCEDURE [dbo].[spInsertNestTransaction]
    @lngFKCompany [int],
    @dtmExpectedCompletionTime [datetime],
    @lngAcknowledgementID [int],
    @lngTaxPeriod [int],
    @lngFKLUPayFrequency [int],
    @lngenmSubmissionType [int],
    @lngenmSubmissionStatus [int],
    @dtmDateCreated [datetime]
AS
INSERT INTO [dbo].[tblNestTransaction] (lngFKCompany, dtmExpectedCompletionTime, lngAcknowledgementID, lngTaxPeriod, lngFKLUPayFrequency, lngenmSubmissionType, lngenmSubmissionStatus, dtmDateCreated)
VALUES (@lngFKCompany, @dtmExpectedCompletionTime, @lngAcknowledgementID, @lngTaxPeriod, @lngFKLUPayFrequency, @lngenmSubmissionType, @lngenmSubmissionStatus, @dtmDateCreated)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNestTransaction]
    @lngPK [int],
    @lngFKCompany [int],
    @dtmExpectedCompletionTime [datetime],
    @lngAcknowledgementID [int],
    @lngTaxPeriod [int],
    @lngFKLUPayFrequency [int],
    @lngenmSubmissionType [int],
    @lngenmSubmissionStatus [int],
    @dtmDateCreated [datetime]
AS
UPDATE [dbo].[tblNestTransaction]
SET lngFKCompany = @lngFKCompany,
    dtmExpectedCompletionTime = @dtmExpectedCompletionTime,
    lngAcknowledgementID = @lngAcknowledgementID,
    lngTaxPeriod = @lngTaxPeriod,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngenmSubmissionType = @lngenmSubmissionType,
    lngenmSubmissionStatus = @lngenmSubmissionStatus,
    dtmDateCreated = @dtmDateCreated
WHERE lngPKNestTransaction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNestTransactionByCompany]
    @lngFK [int]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNestTransactionByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNestTransaction]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectNestTransactionByAcknowledgementID]
    @lngAcknowledgementID [int]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngAcknowledgementID = @lngAcknowledgementID
GO

CREATE PROCEDURE [dbo].[spxSelectNestTransactionByTaxPeriod]
    @lngPKCompany [int],
    @lngTaxPeriod [int],
    @lngFKLUPayFrequency [int]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngFKCompany = @lngPKCompany AND lngTaxPeriod = @lngTaxPeriod AND lngFKLUPayFrequency = @lngFKLUPayFrequency
GO

CREATE PROCEDURE [dbo].[spxSelectNestTransactionByCompanyAndSubmissionTypeAndStatus]
    @lngFKCompany [int],
    @lngenmSubmissionType [int],
    @lngenmSubmissionStatus [int]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngFKCompany = @lngFKCompany AND lngenmSubmissionType = @lngenmSubmissionType AND lngenmSubmissionStatus = @lngenmSubmissionStatus
GO

CREATE PROCEDURE [dbo].[spxSelectNestTransactionByCompanyAndSubmissionTypeAndStatusAndDateCreated]
    @lngFKCompany [int],
    @lngenmSubmissionType [int],
    @lngenmSubmissionStatus [int],
    @dtmDateCreated [datetime]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngFKCompany = @lngFKCompany AND lngenmSubmissionType = @lngenmSubmissionType AND lngenmSubmissionStatus = @lngenmSubmissionStatus
    AND dtmDateCreated >= @dtmDateCreated
GO

CREATE PROCEDURE [dbo].[spxSelectNESTTransactionByStatus]
    @lngFKCompany [int],
    @lngenmStatus [int]
AS
SELECT t.*, c.strCompanyName
FROM [dbo].[tblNestTransaction] t
INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = t.lngFKCompany
WHERE (@lngFKCompany = 0 OR t.lngFKCompany = @lngFKCompany) AND t.lngenmSubmissionStatus = @lngenmStatus
GO

CREATE PROCEDURE [dbo].[spxSelectNestTransactionByStatusAndType]
    @lngenmSubmissionType [int],
    @lngenmSubmissionStatus [int]
AS
SELECT lngPKNestTransaction,
       lngFKCompany,
       dtmExpectedCompletionTime,
       lngAcknowledgementID,
       lngTaxPeriod,
       lngFKLUPayFrequency,
       lngenmSubmissionType,
       lngenmSubmissionStatus,
       dtmDateCreated
FROM [dbo].[tblNestTransaction]
WHERE lngenmSubmissionType = @lngenmSubmissionType AND lngenmSubmissionStatus = @lngenmSubmissionStatus
GO
