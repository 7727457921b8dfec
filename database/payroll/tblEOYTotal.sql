-- tblEOYTotal: the EOY total rows, with the procedures of clsDALEOYTotal.

CREATE TABLE [dbo].[tblEOYTotal](
    [lngPKEOYTotal] [int] IDENTITY(1,1) NOT NULL,
    [blnAlreadySentByBacs] [bit] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    [lngMonthNumber] [int] NOT NULL DEFAULT 0,
    [lngWPKEOYTotal] [int] NOT NULL DEFAULT 0,
    [dblEmploymentAllowance] [float] NOT NULL DEFAULT 0,
    [dblIRPayment] [float] NOT NULL DEFAULT 0,
    [dblCalculatedIRReturns] [float] NOT NULL DEFAULT 0,
    [blnSubmittedInEPS] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEOYTotal] PRIMARY KEY ([lngPKEOYTotal])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EOYTotal]
    @lngPK [int]
AS
SELECT lngPKEOYTotal,
       lngFKCompany,
       lngFKRTILog,
       lngMonthNumber,
       lngWPKEOYTotal,
       dblEmploymentAllowance,
       dblIRPayment,
       dblCalculatedIRReturns,
       blnSubmittedInEPS
FROM [dbo].[tblEOYTotal]
WHERE lngPKEOYTotal = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEOYTotal]
AS
SELECT lngPKEOYTotal,
       lngFKCompany,
       lngFKRTILog,
       lngMonthNumber,
       lngWPKEOYTotal,
       dblEmploymentAllowance,
       dblIRPayment,
       dblCalculatedIRReturns,
       blnSubmittedInEPS
FROM [dbo].[tblEOYTotal]
GO

CREATE PROCEDURE [dbo].[spDelete1EOYTotal]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEOYTotal]
WHERE lngPKEOYTotal = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEOYTotal]
AS
DELETE FROM [dbo].[tblEOYTotal]
GO

CREATE PROCEDURE [dbo].[spInsertEOYTotal]
    @lngFKCompany [int],
    @lngFKRTILog [int],
    @lngMonthNumber [int],
    @lngWPKEOYTotal [int],
    @dblEmploymentAllowance [float],
    @dblIRPayment [float],
    @dblCalculatedIRReturns [float],
    @blnSubmittedInEPS [bit]
AS
INSERT INTO [dbo].[tblEOYTotal] (lngFKCompany, lngFKRTILog, lngMonthNumber, lngWPKEOYTotal, dblEmploymentAllowance, dblIRPayment, dblCalculatedIRReturns, blnSubmittedInEPS)
VALUES (@lngFKCompany, @lngFKRTILog, @lngMonthNumber, @lngWPKEOYTotal, @dblEmploymentAllowance, @dblIRPayment, @dblCalculatedIRReturns, @blnSubmittedInEPS)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEOYTotal]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKRTILog [int],
    @lngMonthNumber [int],
    @lngWPKEOYTotal [int],
    @dblEmploymentAllowance [float],
    @dblIRPayment [float],
    @dblCalculatedIRReturns [float],
    @blnSubmittedInEPS [bit]
AS
UPDATE [dbo].[tblEOYTotal]
SET lngFKCompany = @lngFKCompany,
    lngFKRTILog = @lngFKRTILog,
    lngMonthNumber = @lngMonthNumber,
    lngWPKEOYTotal = @lngWPKEOYTotal,
    dblEmploymentAllowance = @dblEmploymentAllowance,
    dblIRPayment = @dblIRPayment,
    dblCalculatedIRReturns = @dblCalculatedIRReturns,
    blnSubmittedInEPS = @blnSubmittedInEPS
WHERE lngPKEOYTotal = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEOYTotalByCompany]
    @lngFK [int]
AS
SELECT lngPKEOYTotal,
       lngFKCompany,
       lngFKRTILog,
       lngMonthNumber,
       lngWPKEOYTotal,
       dblEmploymentAllowance,
       dblIRPayment,
       dblCalculatedIRReturns,
       blnSubmittedInEPS
FROM [dbo].[tblEOYTotal]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEOYTotalByRTILog]
    @lngFK [int]
AS
SELECT lngPKEOYTotal,
       lngFKCompany,
       lngFKRTILog,
       lngMonthNumber,
       lngWPKEOYTotal,
       dblEmploymentAllowance,
       dblIRPayment,
       dblCalculatedIRReturns,
       blnSubmittedInEPS
FROM [dbo].[tblEOYTotal]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEOYTotalByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEOYTotal]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEOYTotalByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEOYTotal]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEOYTotalByCompanyAndMonthNumber]
    @lngFK [int],
    @lngMonthNumber [int]
AS
SELECT lngPKEOYTotal,
       lngFKCompany,
       lngFKRTILog,
       lngMonthNumber,
       lngWPKEOYTotal,
       dblEmploymentAllowance,
       dblIRPayment,
       dblCalculatedIRReturns,
       blnSubmittedInEPS
FROM [dbo].[tblEOYTotal]
WHERE lngFKCompany = @lngFK AND lngMonthNumber = @lngMonthNumber
GO

CREATE PROCEDURE [dbo].[spxUpdateCalculatedIRReturnsToZeroWhereUnsettingSubmittedInEPS]
    @lngFKUser [int]
AS
UPDATE [dbo].[tblEOYTotal]
SET dblCalculatedIRReturns = 0
WHERE blnSubmittedInEPS = 0 AND lngFKCompany IN (SELECT lngID FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFKUser)
GO

CREATE PROCEDURE [dbo].[spxUpdateClearEmploymentAllowanceForProceedingPeriods]
    @lngPeriod [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblEOYTotal]
SET dblEmploymentAllowance = 0
WHERE lngFKCompany = @lngFKCompany AND lngMonthNumber > @lngPeriod
GO

CREATE PROCEDURE [dbo].[spxUpdateEmploymentAllowanceToZeroWhereUnsettingSubmittedInEPS]
    @lngFKUser [int]
AS
UPDATE [dbo].[tblEOYTotal]
SET dblEmploymentAllowance = 0
WHERE blnSubmittedInEPS = 0 AND lngFKCompany IN (SELECT lngID FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFKUser)
GO

-- The portal readers: the view vwPortalEOYTotal, written as a subquery, gives the columns of
-- dstxPortalEOYTotal.

CREATE PROCEDURE [dbo].[spxSelectPortalEOYTotal]
    @lngPK [int]
AS
SELECT lngFKCompany,
       lngPKEOYTotal,
       lngWPKEOYTotal
FROM (SELECT *
    FROM [dbo].[tblEOYTotal]) AS vwPortalEOYTotal
WHERE lngPKEOYTotal = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEOYTotalAll]
AS
SELECT lngFKCompany,
       lngPKEOYTotal,
       lngWPKEOYTotal
FROM (SELECT *
    FROM [dbo].[tblEOYTotal]) AS vwPortalEOYTotal
GO

-- The year-end totals carry no upload state, so all of a company's totals wait for upload.

CREATE PROCEDURE [dbo].[spxSelectPortalEOYTotalPendingUploadByFKCompany]
    @lngFKCompany [int]
AS
SELECT lngFKCompany,
       lngPKEOYTotal,
       lngWPKEOYTotal,
       lngMonthNumber,
       dblEmploymentAllowance,
       dblIRPayment,
       dblCalculatedIRReturns,
       blnSubmittedInEPS
FROM (SELECT *
    FROM [dbo].[tblEOYTotal]) AS vwPortalEOYTotal
WHERE lngFKCompany = @lngFKCompany
GO
