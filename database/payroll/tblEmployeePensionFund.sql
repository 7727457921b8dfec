-- tblEmployeePensionFund: the employee pension fund rows, with the procedures of clsDALEmployeePensionFund.

CREATE TABLE [dbo].[tblEmployeePensionFund](
    [lngPKEmployeePensionFund] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAEGroup] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUPensionSchemeType] [int] NOT NULL DEFAULT 0,
    [lngFKPaymentSource] [int] NOT NULL DEFAULT 0,
    [lngFKPensionFund] [int] NOT NULL DEFAULT 0,
    [blnAEPension] [bit] NOT NULL DEFAULT 0,
    [blnDBTransitionalPeriod] [bit] NOT NULL DEFAULT 0,
    [blnEeAVCPercentage] [bit] NOT NULL DEFAULT 0,
    [blnEmployeePercentage] [bit] NOT NULL DEFAULT 0,
    [blnEmployerPaysEeNIRebate] [bit] NOT NULL DEFAULT 0,
    [blnEmployerPercentage] [bit] NOT NULL DEFAULT 0,
    [blnLimits] [bit] NOT NULL DEFAULT 0,
    [blnMainPension] [bit] NOT NULL DEFAULT 0,
    [blnOptedOut] [bit] NOT NULL DEFAULT 0,
    [blnSalaryExchange] [bit] NOT NULL DEFAULT 0,
    [dblEEPerAVCValue] [float] NOT NULL DEFAULT 0,
    [dblEePercent] [float] NOT NULL DEFAULT 0,
    [dblEmpAVCValue] [float] NOT NULL DEFAULT 0,
    [dblErNICReinvestment] [float] NOT NULL DEFAULT 0,
    [dblErPercent] [float] NOT NULL DEFAULT 0,
    [dblMPEE] [float] NOT NULL DEFAULT 0,
    [dblMPER] [float] NOT NULL DEFAULT 0,
    [dtmPensionEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngOptIn] [int] NOT NULL DEFAULT 0,
    [lngPenNo] [int] NOT NULL DEFAULT 0,
    [lngWPKEmployeePensionFund] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [strEmployeeSchemeRef] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKEmployeePensionFund] PRIMARY KEY ([lngPKEmployeePensionFund])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeePensionFund]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
WHERE lngPKEmployeePensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeePensionFund]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeePensionFund]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
WHERE lngPKEmployeePensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeePensionFund]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeePensionFund]
    @lngFKAEGroup [int],
    @lngFKEmployee [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKPaymentSource [int],
    @lngFKPensionFund [int],
    @blnAEPension [bit],
    @blnDBTransitionalPeriod [bit],
    @blnEeAVCPercentage [bit],
    @blnEmployeePercentage [bit],
    @blnEmployerPaysEeNIRebate [bit],
    @blnEmployerPercentage [bit],
    @blnLimits [bit],
    @blnMainPension [bit],
    @blnOptedOut [bit],
    @blnSalaryExchange [bit],
    @dblEEPerAVCValue [float],
    @dblEePercent [float],
    @dblEmpAVCValue [float],
    @dblErNICReinvestment [float],
    @dblErPercent [float],
    @dblMPEE [float],
    @dblMPER [float],
    @dtmPensionEndDate [datetime],
    @lngOptIn [int],
    @lngPenNo [int],
    @lngWPKEmployeePensionFund [int],
    @lngenmPortalRowStatus [int],
    @strEmployeeSchemeRef [nvarchar](255)
AS
INSERT INTO [dbo].[tblEmployeePensionFund] (lngFKAEGroup, lngFKEmployee, lngFKLUPensionSchemeType, lngFKPaymentSource, lngFKPensionFund, blnAEPension, blnDBTransitionalPeriod, blnEeAVCPercentage, blnEmployeePercentage, blnEmployerPaysEeNIRebate, blnEmployerPercentage, blnLimits, blnMainPension, blnOptedOut, blnSalaryExchange, dblEEPerAVCValue, dblEePercent, dblEmpAVCValue, dblErNICReinvestment, dblErPercent, dblMPEE, dblMPER, dtmPensionEndDate, lngOptIn, lngPenNo, lngWPKEmployeePensionFund, lngenmPortalRowStatus, strEmployeeSchemeRef)
VALUES (@lngFKAEGroup, @lngFKEmployee, @lngFKLUPensionSchemeType, @lngFKPaymentSource, @lngFKPensionFund, @blnAEPension, @blnDBTransitionalPeriod, @blnEeAVCPercentage, @blnEmployeePercentage, @blnEmployerPaysEeNIRebate, @blnEmployerPercentage, @blnLimits, @blnMainPension, @blnOptedOut, @blnSalaryExchange, @dblEEPerAVCValue, @dblEePercent, @dblEmpAVCValue, @dblErNICReinvestment, @dblErPercent, @dblMPEE, @dblMPER, @dtmPensionEndDate, @lngOptIn, @lngPenNo, @lngWPKEmployeePensionFund, @lngenmPortalRowStatus, @strEmployeeSchemeRef)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeePensionFund]
    @lngPK [int],
    @lngFKAEGroup [int],
    @lngFKEmployee [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKPaymentSource [int],
    @lngFKPensionFund [int],
    @blnAEPension [bit],
    @blnDBTransitionalPeriod [bit],
    @blnEeAVCPercentage [bit],
    @blnEmployeePercentage [bit],
    @blnEmployerPaysEeNIRebate [bit],
    @blnEmployerPercentage [bit],
    @blnLimits [bit],
    @blnMainPension [bit],
    @blnOptedOut [bit],
    @blnSalaryExchange [bit],
    @dblEEPerAVCValue [float],
    @dblEePercent [float],
    @dblEmpAVCValue [float],
    @dblErNICReinvestment [float],
    @dblErPercent [float],
    @dblMPEE [float],
    @dblMPER [float],
    @dtmPensionEndDate [datetime],
    @lngOptIn [int],
    @lngPenNo [int],
    @lngWPKEmployeePensionFund [int],
    @lngenmPortalRowStatus [int],
    @strEmployeeSchemeRef [nvarchar](255)
AS
UPDATE [dbo].[tblEmployeePensionFund]
SET lngFKAEGroup = @lngFKAEGroup,
    lngFKEmployee = @lngFKEmployee,
    lngFKLUPensionSchemeType = @lngFKLUPensionSchemeType,
    lngFKPaymentSource = @lngFKPaymentSource,
    lngFKPensionFund = @lngFKPensionFund,
    blnAEPension = @blnAEPension,
    blnDBTransitionalPeriod = @blnDBTransitionalPeriod,
    blnEeAVCPercentage = @blnEeAVCPercentage,
    blnEmployeePercentage = @blnEmployeePercentage,
    blnEmployerPaysEeNIRebate = @blnEmployerPaysEeNIRebate,
    blnEmployerPercentage = @blnEmployerPercentage,
    blnLimits = @blnLimits,
    blnMainPension = @blnMainPension,
    blnOptedOut = @blnOptedOut,
    blnSalaryExchange = @blnSalaryExchange,
    dblEEPerAVCValue = @dblEEPerAVCValue,
    dblEePercent = @dblEePercent,
    dblEmpAVCValue = @dblEmpAVCValue,
    dblErNICReinvestment = @dblErNICReinvestment,
    dblErPercent = @dblErPercent,
    dblMPEE = @dblMPEE,
    dblMPER = @dblMPER,
    dtmPensionEndDate = @dtmPensionEndDate,
    lngOptIn = @lngOptIn,
    lngPenNo = @lngPenNo,
    lngWPKEmployeePensionFund = @lngWPKEmployeePensionFund,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    strEmployeeSchemeRef = @strEmployeeSchemeRef
WHERE lngPKEmployeePensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeePensionFundByAEGroup]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeePensionFundByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeePensionFundByLUPensionSchemeType]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeePensionFundByPaymentSource]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeePensionFundByPensionFund]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeePensionFundByAEGroup]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeePensionFundByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeePensionFundByLUPensionSchemeType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeePensionFundByPaymentSource]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeePensionFundByPensionFund]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeePensionFund]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectEmployeeAEPensionByFKEmployee]
    @lngFK [int]
AS
SELECT *
FROM (SELECT ep.lngPKEmployeePensionFund, ep.lngFKEmployee, ep.lngFKPensionFund, f.strPensionFundName, f.strSchemeRef, ep.blnAEPension, ep.dtmPensionEndDate
    FROM [dbo].[tblEmployeePensionFund] ep
    INNER JOIN [dbo].[tblPensionFund] f ON f.lngPKPensionFund = ep.lngFKPensionFund
    WHERE ep.blnAEPension = 1) AS vwEmployeeAutoEnrolmentPensionByEmployee
WHERE lngFKEmployee = @lngFK
GO

-- The portal readers: the view vwPortalEmployeePensionFund, written as a subquery, gives the columns of
-- dstxPortalEmployeePensionFund; a row waits for upload while its lngenmPortalRowStatus is not 0.

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePensionFund]
    @lngPK [int]
AS
SELECT blnAEPension,
       blnDBTransitionalPeriod,
       blnEeAVCPercentage,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnLimits,
       blnMainPension,
       blnOptedOut,
       blnSalaryExchange,
       dblEEPerAVCValue,
       dblEePercent,
       dblEmpAVCValue,
       dblErNICReinvestment,
       dblErPercent,
       dblMPEE,
       dblMPER,
       dtmPensionEndDate,
       lngFKAEGroup,
       lngFKEmployee,
       lngFKLUPensionSchemeType,
       lngFKPaymentSource,
       lngFKPensionFund,
       lngOptIn,
       lngPenNo,
       lngWPKEmployeePensionFund,
       lngenmPortalRowStatus,
       strEmployeeSchemeRef,
       lngPKEmployeePensionFund
FROM (SELECT *
    FROM [dbo].[tblEmployeePensionFund]) AS vwPortalEmployeePensionFund
WHERE lngPKEmployeePensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePensionFundAll]
AS
SELECT blnAEPension,
       blnDBTransitionalPeriod,
       blnEeAVCPercentage,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnLimits,
       blnMainPension,
       blnOptedOut,
       blnSalaryExchange,
       dblEEPerAVCValue,
       dblEePercent,
       dblEmpAVCValue,
       dblErNICReinvestment,
       dblErPercent,
       dblMPEE,
       dblMPER,
       dtmPensionEndDate,
       lngFKAEGroup,
       lngFKEmployee,
       lngFKLUPensionSchemeType,
       lngFKPaymentSource,
       lngFKPensionFund,
       lngOptIn,
       lngPenNo,
       lngWPKEmployeePensionFund,
       lngenmPortalRowStatus,
       strEmployeeSchemeRef,
       lngPKEmployeePensionFund
FROM (SELECT *
    FROM [dbo].[tblEmployeePensionFund]) AS vwPortalEmployeePensionFund
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePensionFundPendingUploadByCompany]
    @lngFKCompany [int]
AS
SELECT blnAEPension,
       blnDBTransitionalPeriod,
       blnEeAVCPercentage,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnLimits,
       blnMainPension,
       blnOptedOut,
       blnSalaryExchange,
       dblEEPerAVCValue,
       dblEePercent,
       dblEmpAVCValue,
       dblErNICReinvestment,
       dblErPercent,
       dblMPEE,
       dblMPER,
       dtmPensionEndDate,
       lngFKAEGroup,
       lngFKEmployee,
       lngFKLUPensionSchemeType,
       lngFKPaymentSource,
       lngFKPensionFund,
       lngOptIn,
       lngPenNo,
       lngWPKEmployeePensionFund,
       lngenmPortalRowStatus,
       strEmployeeSchemeRef,
       lngPKEmployeePensionFund
FROM (SELECT *
    FROM [dbo].[tblEmployeePensionFund]) AS vwPortalEmployeePensionFund
WHERE lngFKEmployee IN (SELECT lngPKEmployee FROM [dbo].[tblEmployee] WHERE lngFKCompany = @lngFKCompany)
    AND lngenmPortalRowStatus <> 0
GO

CREATE PROCEDURE [dbo].[spxSelectPortalEmployeePensionFundPendingUploadByEmployee]
    @lngFKEmployee [int]
AS
SELECT blnAEPension,
       blnDBTransitionalPeriod,
       blnEeAVCPercentage,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnLimits,
       blnMainPension,
       blnOptedOut,
       blnSalaryExchange,
       dblEEPerAVCValue,
       dblEePercent,
       dblEmpAVCValue,
       dblErNICReinvestment,
       dblErPercent,
       dblMPEE,
       dblMPER,
       dtmPensionEndDate,
       lngFKAEGroup,
       lngFKEmployee,
       lngFKLUPensionSchemeType,
       lngFKPaymentSource,
       lngFKPensionFund,
       lngOptIn,
       lngPenNo,
       lngWPKEmployeePensionFund,
       lngenmPortalRowStatus,
       strEmployeeSchemeRef,
       lngPKEmployeePensionFund
FROM (SELECT *
    FROM [dbo].[tblEmployeePensionFund]) AS vwPortalEmployeePensionFund
WHERE lngFKEmployee = @lngFKEmployee AND lngenmPortalRowStatus <> 0
GO
