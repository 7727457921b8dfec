-- tblPensionFund: the pension fund rows, with the procedures of clsDALPensionFund.
-- Each letter view takes the auto enrol history rows of its own letter: the auto-enrolment letter
-- and insert the types that clsAutoEnrolHistory counts as enrolled (0, 1, 2, 3, 10, 11), the
-- non-enrolment letter type 4 (below the earnings threshold), the postponement letter type 5.

CREATE TABLE [dbo].[tblPensionFund](
    [lngPKPensionFund] [int] IDENTITY(1,1) NOT NULL,
    [lngECONSCONSelection] [int] NOT NULL DEFAULT 0,
    [blnEeCalcBetweenLELandUEL] [bit] NOT NULL DEFAULT 0,
    [blnErCalcBetweenLELandUEL] [bit] NOT NULL DEFAULT 0,
    [blnErPaysEeNIRebate] [bit] NOT NULL DEFAULT 0,
    [blnIRAPP] [bit] NOT NULL DEFAULT 0,
    [strSCONCOMP] [nvarchar](255) NOT NULL DEFAULT '',
    [strSCONCOMPSuffix] [nvarchar](255) NOT NULL DEFAULT '',
    [strSCONCOSR] [nvarchar](255) NOT NULL DEFAULT '',
    [strSCONCOSRSuffix] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKAEGroup] [int] NOT NULL DEFAULT 0,
    [lngFKBeneficiary] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKGeneralLedger] [int] NOT NULL DEFAULT 0,
    [lngFKPaymentSource] [int] NOT NULL DEFAULT 0,
    [blnDefaultAEPension] [bit] NOT NULL DEFAULT 0,
    [blnERNISavingIncluded] [bit] NOT NULL DEFAULT 0,
    [blnEmployeeCalcBetweenAELowerAndUpper] [bit] NOT NULL DEFAULT 0,
    [blnErCalcBetweenAELowerAndUpper] [bit] NOT NULL DEFAULT 0,
    [blnMaxContribution] [bit] NOT NULL DEFAULT 0,
    [blnNetPayArrangement] [bit] NOT NULL DEFAULT 0,
    [blnPapdisFormat] [bit] NOT NULL DEFAULT 0,
    [blnQualifyingScheme] [bit] NOT NULL DEFAULT 0,
    [blnSalaryExchange] [bit] NOT NULL DEFAULT 0,
    [blnSelfCertified] [bit] NOT NULL DEFAULT 0,
    [dblEePercentage] [float] NOT NULL DEFAULT 0,
    [dblErNICReinvestment] [float] NOT NULL DEFAULT 0,
    [dblErPercentage] [float] NOT NULL DEFAULT 0,
    [dblMaximumContribution] [float] NOT NULL DEFAULT 0,
    [dblMinEEContribution] [float] NOT NULL DEFAULT 0,
    [dblMinTotalContribution] [float] NOT NULL DEFAULT 0,
    [lngAEPensionType] [int] NOT NULL DEFAULT 0,
    [lngWPKPensionFund] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [strNOWERCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWPayCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWSchemeCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strPensionFundName] [nvarchar](255) NOT NULL DEFAULT '',
    [strSchemeRef] [nvarchar](255) NOT NULL DEFAULT '',
    [blnUsePensionProviderAPI] [bit] NOT NULL DEFAULT 0,
    [lngenmPaymentStatus] [int] NOT NULL DEFAULT 0,
    [lngAcknowledgementID] [int] NOT NULL DEFAULT 0,
    [blnPensionSync] [bit] NOT NULL DEFAULT 0,
    [strNESTGroupReference] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPensionFund] PRIMARY KEY ([lngPKPensionFund])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionFund]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngPKPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionFund]
AS
SELECT *
FROM [dbo].[tblPensionFund]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionFund]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngPKPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionFund]
AS
DELETE FROM [dbo].[tblPensionFund]
GO

CREATE PROCEDURE [dbo].[spInsertPensionFund]
    @lngFKAEGroup [int],
    @lngFKBeneficiary [int],
    @lngFKCompany [int],
    @lngFKGeneralLedger [int],
    @lngFKPaymentSource [int],
    @blnDefaultAEPension [bit],
    @blnERNISavingIncluded [bit],
    @blnEmployeeCalcBetweenAELowerAndUpper [bit],
    @blnErCalcBetweenAELowerAndUpper [bit],
    @blnMaxContribution [bit],
    @blnNetPayArrangement [bit],
    @blnPapdisFormat [bit],
    @blnQualifyingScheme [bit],
    @blnSalaryExchange [bit],
    @blnSelfCertified [bit],
    @dblEePercentage [float],
    @dblErNICReinvestment [float],
    @dblErPercentage [float],
    @dblMaximumContribution [float],
    @dblMinEEContribution [float],
    @dblMinTotalContribution [float],
    @lngAEPensionType [int],
    @lngWPKPensionFund [int],
    @lngenmPortalRowStatus [int],
    @strNOWERCode [nvarchar](255),
    @strNOWPayCode [nvarchar](255),
    @strNOWSchemeCode [nvarchar](255),
    @strPensionFundName [nvarchar](255),
    @strSchemeRef [nvarchar](255),
    @blnUsePensionProviderAPI [bit],
    @lngenmPaymentStatus [int],
    @lngAcknowledgementID [int],
    @blnPensionSync [bit],
    @strNESTGroupReference [nvarchar](255)
AS
INSERT INTO [dbo].[tblPensionFund] (lngFKAEGroup, lngFKBeneficiary, lngFKCompany, lngFKGeneralLedger, lngFKPaymentSource, blnDefaultAEPension, blnERNISavingIncluded, blnEmployeeCalcBetweenAELowerAndUpper, blnErCalcBetweenAELowerAndUpper, blnMaxContribution, blnNetPayArrangement, blnPapdisFormat, blnQualifyingScheme, blnSalaryExchange, blnSelfCertified, dblEePercentage, dblErNICReinvestment, dblErPercentage, dblMaximumContribution, dblMinEEContribution, dblMinTotalContribution, lngAEPensionType, lngWPKPensionFund, lngenmPortalRowStatus, strNOWERCode, strNOWPayCode, strNOWSchemeCode, strPensionFundName, strSchemeRef, blnUsePensionProviderAPI, lngenmPaymentStatus, lngAcknowledgementID, blnPensionSync, strNESTGroupReference)
VALUES (@lngFKAEGroup, @lngFKBeneficiary, @lngFKCompany, @lngFKGeneralLedger, @lngFKPaymentSource, @blnDefaultAEPension, @blnERNISavingIncluded, @blnEmployeeCalcBetweenAELowerAndUpper, @blnErCalcBetweenAELowerAndUpper, @blnMaxContribution, @blnNetPayArrangement, @blnPapdisFormat, @blnQualifyingScheme, @blnSalaryExchange, @blnSelfCertified, @dblEePercentage, @dblErNICReinvestment, @dblErPercentage, @dblMaximumContribution, @dblMinEEContribution, @dblMinTotalContribution, @lngAEPensionType, @lngWPKPensionFund, @lngenmPortalRowStatus, @strNOWERCode, @strNOWPayCode, @strNOWSchemeCode, @strPensionFundName, @strSchemeRef, @blnUsePensionProviderAPI, @lngenmPaymentStatus, @lngAcknowledgementID, @blnPensionSync, @strNESTGroupReference)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionFund]
    @lngPK [int],
    @lngFKAEGroup [int],
    @lngFKBeneficiary [int],
    @lngFKCompany [int],
    @lngFKGeneralLedger [int],
    @lngFKPaymentSource [int],
    @blnDefaultAEPension [bit],
    @blnERNISavingIncluded [bit],
    @blnEmployeeCalcBetweenAELowerAndUpper [bit],
    @blnErCalcBetweenAELowerAndUpper [bit],
    @blnMaxContribution [bit],
    @blnNetPayArrangement [bit],
    @blnPapdisFormat [bit],
    @blnQualifyingScheme [bit],
    @blnSalaryExchange [bit],
    @blnSelfCertified [bit],
    @dblEePercentage [float],
    @dblErNICReinvestment [float],
    @dblErPercentage [float],
    @dblMaximumContribution [float],
    @dblMinEEContribution [float],
    @dblMinTotalContribution [float],
    @lngAEPensionType [int],
    @lngWPKPensionFund [int],
    @lngenmPortalRowStatus [int],
    @strNOWERCode [nvarchar](255),
    @strNOWPayCode [nvarchar](255),
    @strNOWSchemeCode [nvarchar](255),
    @strPensionFundName [nvarchar](255),
    @strSchemeRef [nvarchar](255),
    @blnUsePensionProviderAPI [bit],
    @lngenmPaymentStatus [int],
    @lngAcknowledgementID [int],
    @blnPensionSync [bit],
    @strNESTGroupReference [nvarchar](255)
AS
UPDATE [dbo].[tblPensionFund]
SET lngFKAEGroup = @lngFKAEGroup,
    lngFKBeneficiary = @lngFKBeneficiary,
    lngFKCompany = @lngFKCompany,
    lngFKGeneralLedger = @lngFKGeneralLedger,
    lngFKPaymentSource = @lngFKPaymentSource,
    blnDefaultAEPension = @blnDefaultAEPension,
    blnERNISavingIncluded = @blnERNISavingIncluded,
    blnEmployeeCalcBetweenAELowerAndUpper = @blnEmployeeCalcBetweenAELowerAndUpper,
    blnErCalcBetweenAELowerAndUpper = @blnErCalcBetweenAELowerAndUpper,
    blnMaxContribution = @blnMaxContribution,
    blnNetPayArrangement = @blnNetPayArrangement,
    blnPapdisFormat = @blnPapdisFormat,
    blnQualifyingScheme = @blnQualifyingScheme,
    blnSalaryExchange = @blnSalaryExchange,
    blnSelfCertified = @blnSelfCertified,
    dblEePercentage = @dblEePercentage,
    dblErNICReinvestment = @dblErNICReinvestment,
    dblErPercentage = @dblErPercentage,
    dblMaximumContribution = @dblMaximumContribution,
    dblMinEEContribution = @dblMinEEContribution,
    dblMinTotalContribution = @dblMinTotalContribution,
    lngAEPensionType = @lngAEPensionType,
    lngWPKPensionFund = @lngWPKPensionFund,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    strNOWERCode = @strNOWERCode,
    strNOWPayCode = @strNOWPayCode,
    strNOWSchemeCode = @strNOWSchemeCode,
    strPensionFundName = @strPensionFundName,
    strSchemeRef = @strSchemeRef,
    blnUsePensionProviderAPI = @blnUsePensionProviderAPI,
    lngenmPaymentStatus = @lngenmPaymentStatus,
    lngAcknowledgementID = @lngAcknowledgementID,
    blnPensionSync = @blnPensionSync,
    strNESTGroupReference = @strNESTGroupReference
WHERE lngPKPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundByAEGroup]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundByBeneficiary]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundByCompany]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundByGeneralLedger]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionFundByPaymentSource]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundByAEGroup]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundByBeneficiary]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundByGeneralLedger]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionFundByPaymentSource]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spxDeleteByCompanyAndPaymentStatus]
    @lngFKCompany [int],
    @lngenmPaymentStatus [int]
AS
DELETE FROM [dbo].[tblPensionFund]
WHERE lngFKCompany = @lngFKCompany AND lngenmPaymentStatus = @lngenmPaymentStatus
GO

CREATE PROCEDURE [dbo].[spxSelectAEPostStagingRowsForFilterAndCount]
    @lngFKSection [int]
AS
SELECT *
FROM (SELECT c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart,
        COUNT(e.lngPKEmployee) AS lngNumberOfEmployees,
        SUM(CASE WHEN e.blnActiveAEPension = 1 THEN 1 ELSE 0 END) AS lngNumberEnrolled
    FROM [dbo].[tblCompany] c
    LEFT JOIN [dbo].[tblEmployee] e ON e.lngFKCompany = c.lngPKCompany
    WHERE c.dtmDutyStart > '19000101'
    GROUP BY c.lngPKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart) AS vwAEPostStagingSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection)
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectAEPostStagingSummaryBySection]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart,
        COUNT(e.lngPKEmployee) AS lngNumberOfEmployees,
        SUM(CASE WHEN e.blnActiveAEPension = 1 THEN 1 ELSE 0 END) AS lngNumberEnrolled
    FROM [dbo].[tblCompany] c
    LEFT JOIN [dbo].[tblEmployee] e ON e.lngFKCompany = c.lngPKCompany
    WHERE c.dtmDutyStart > '19000101'
    GROUP BY c.lngPKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart) AS vwAEPostStagingSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectAEWorkersAndContributionsByCompanyAndSubmissionStatus]
    @lngFKCompany [int],
    @lngenmSubmissionStatus [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames,
        p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution,
        ISNULL(t.lngenmStatus, 0) AS lngenmSubmissionStatus
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay
    LEFT JOIN [dbo].[tblPensionSyncSubmissionPayLink] l ON l.lngFKPay = p.lngPKPay
    LEFT JOIN [dbo].[tblPensionSyncTransaction] t ON t.lngPKPensionSyncTransaction = l.lngFKPensionSyncTransaction) AS vwAEWorkersAndContributions
WHERE lngFKCompany = @lngFKCompany AND lngenmSubmissionStatus = @lngenmSubmissionStatus
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectAllAutoEnrolmentLettersAndInsertsByEmployee]
    @lngPKEmployee [int]
AS
SELECT *
FROM (SELECT l.*, 'Letter' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS l
    UNION ALL
    SELECT i.*, 'Insert' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS i) AS vwAutoEnrolmentLetters
WHERE lngFKEmployee = @lngPKEmployee
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAllAutoEnrolmentLettersWhereRequiredByCompanies]
    @strPKCompanies [nvarchar](255)
AS
SELECT *
FROM (SELECT l.*, 'Letter' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS l
    UNION ALL
    SELECT i.*, 'Insert' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS i) AS vwAutoEnrolmentLetters
WHERE lngenmLetterStatus = 0 AND ',' + REPLACE(@strPKCompanies, ' ', '') + ',' LIKE '%,' + CAST(lngFKCompany AS nvarchar(20)) + ',%'
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAllAutoEnrolmentLettersWhereRequiredByCompanyAndPeriod]
    @lngPKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT l.*, 'Letter' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS l
    UNION ALL
    SELECT i.*, 'Insert' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS i) AS vwAutoEnrolmentLetters
WHERE lngenmLetterStatus = 0 AND lngFKCompany = @lngPKCompany AND lngFKLUPayFrequency = @lngFKLUPayFrequency AND lngPayWM = @lngPayWM
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAllAutoEnrolmentLettersWhereRequiredBySection]
    @lngFKSection [int]
AS
SELECT *
FROM (SELECT l.*, 'Letter' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS l
    UNION ALL
    SELECT i.*, 'Insert' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS i) AS vwAutoEnrolmentLetters
WHERE lngenmLetterStatus = 0 AND lngFKSection = @lngFKSection
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAllAutoEnrolmentLettersWhereRequired]
AS
SELECT *
FROM (SELECT l.*, 'Letter' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS l
    UNION ALL
    SELECT i.*, 'Insert' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS i) AS vwAutoEnrolmentLetters
WHERE lngenmLetterStatus = 0
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentLettersByAutoEnrolHistoryPKs]
    @strAutoEnrolHistoryPKs [nvarchar](255)
AS
SELECT *
FROM (SELECT l.*, 'Letter' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS l
    UNION ALL
    SELECT i.*, 'Insert' AS strDocument
    FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
                e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
                p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
            FROM [dbo].[tblAutoEnrolHistory] h
            INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
            INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
            LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
            WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS i) AS vwAutoEnrolmentLetters
WHERE ',' + REPLACE(@strAutoEnrolHistoryPKs, ' ', '') + ',' LIKE '%,' + CAST(lngPKAutoEnrolHistory AS nvarchar(20)) + ',%'
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentInsertByAutoEnrolHistory]
    @lngPKAutoEnrolHistory [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentInsert
WHERE lngPKAutoEnrolHistory = @lngPKAutoEnrolHistory
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentInsertByEmployee]
    @strEmployeePKs [nvarchar](255)
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentInsert
WHERE ',' + REPLACE(@strEmployeePKs, ' ', '') + ',' LIKE '%,' + CAST(lngFKEmployee AS nvarchar(20)) + ',%'
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentInsertsByCompany]
    @lngPKCompany [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentInsert
WHERE lngFKCompany = @lngPKCompany
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentInsertsByCompanyWhereRequired]
    @lngPKCompany [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentInsert
WHERE lngFKCompany = @lngPKCompany AND lngenmLetterStatus = 0
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentInsertsByPayPeriod]
    @lngPKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentInsert AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentInsert
WHERE lngFKCompany = @lngPKCompany AND lngPayWM = @lngPayWM AND lngFKLUPayFrequency = @lngFKLUPayFrequency
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentLetterByAutoEnrolHistory]
    @lngPKAutoEnrolHistory [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentLetter
WHERE lngPKAutoEnrolHistory = @lngPKAutoEnrolHistory
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentLetterByEmployee]
    @strEmployeePKs [nvarchar](255)
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentLetter
WHERE ',' + REPLACE(@strEmployeePKs, ' ', '') + ',' LIKE '%,' + CAST(lngFKEmployee AS nvarchar(20)) + ',%'
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentLettersByCompany]
    @lngPKCompany [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentLetter
WHERE lngFKCompany = @lngPKCompany
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentLettersByCompanyWhereRequired]
    @lngPKCompany [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentLetter
WHERE lngFKCompany = @lngPKCompany AND lngenmLetterStatus = 0
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolmentLettersByPayPeriod]
    @lngPKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strAutoEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType IN (0, 1, 2, 3, 10, 11)) AS vwAutoEnrolmentLetter
WHERE lngFKCompany = @lngPKCompany AND lngPayWM = @lngPayWM AND lngFKLUPayFrequency = @lngFKLUPayFrequency
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundByAcknowledgementID]
    @lngAcknowledgementID [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngAcknowledgementID = @lngAcknowledgementID
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundBySchemeRef]
    @strSchemeRef [nvarchar](255)
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE strSchemeRef = @strSchemeRef
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundBySchemeRefAndPaymentSource]
    @strSchemeRef [nvarchar](255),
    @strPaymentSource [nvarchar](255)
AS
SELECT f.*
FROM [dbo].[tblPensionFund] f
INNER JOIN [dbo].[tblPaymentSource] s ON s.lngPKPaymentSource = f.lngFKPaymentSource
WHERE f.strSchemeRef = @strSchemeRef AND s.strPaymentSource = @strPaymentSource
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutoEnrolmentActivityByPayPeriod]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, c.lngFKSection, c.strCompanyName, e.strStaffNo, e.strSurname, e.strForenames, e.lngAECategory,
        e.dtmAEEmployeeEligibleDate, e.dtmAESchemeJoinDate, e.dtmWorkerPostponeDate, e.dtmJobholderOptOut, e.blnActiveAEPension,
        e.lngFKLUPayFrequency,
        h.lngPKAutoEnrolHistory, h.lngAutoEnrolType, h.dtmTypeDate, p.lngPayWM
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    INNER JOIN [dbo].[tblAutoEnrolHistory] h ON h.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay) AS vwEmployeeAutoEnrolmentActivity
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
    AND (@lngFKLUPayFrequency = 0 OR lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR lngPayWM = @lngPayWM)
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutoEnrolmentChecklistRows]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT c.lngPKCompany, c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart, c.dtmThreeYearAnniversary,
        c.lngFKAEPensionSchemeType, c.blnPostponeAssessonStaging, c.blnPostponeNewEmployees, c.blnEnableEJPostponement,
        c.blnAEActionPlanCreated, c.blnAECostAnalysisProduced, c.blnAEEmployerDataVerified, c.blnAEDeclarationOfComplianceSubmitted,
        c.lngFKPensionFund, c.lngenmPensionCalculated, c.blnClosed
    FROM [dbo].[tblCompany] c) AS vwCompanyAutoEnrolmentChecklist
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutoEnrolmentContributionsByPayPeriod]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, c.lngFKSection, c.strCompanyName, e.strStaffNo, e.strSurname, e.strForenames, e.lngAECategory,
        e.dtmAEEmployeeEligibleDate, e.dtmAESchemeJoinDate, e.dtmWorkerPostponeDate, e.dtmJobholderOptOut, e.blnActiveAEPension,
        e.lngFKLUPayFrequency,
        p.lngPKPay, p.lngPayWM, p.lngTaxWM, p.dblGrossPay, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwEmployeeAutoEnrolmentContributionSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
    AND (@lngFKLUPayFrequency = 0 OR lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR lngPayWM = @lngPayWM)
ORDER BY lngFKCompany, strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutoEnrolmentSettingsSummaryRows]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT c.lngPKCompany, c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart, c.dtmThreeYearAnniversary,
        c.lngFKAEPensionSchemeType, c.blnPostponeAssessonStaging, c.blnPostponeNewEmployees, c.blnEnableEJPostponement,
        c.blnAEActionPlanCreated, c.blnAECostAnalysisProduced, c.blnAEEmployerDataVerified, c.blnAEDeclarationOfComplianceSubmitted,
        c.lngFKPensionFund, c.lngenmPensionCalculated, c.blnClosed
    FROM [dbo].[tblCompany] c) AS vwCompanyAutoEnrolmentSettingsSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutoEnrolmentStatusRows]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT c.lngPKCompany, c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart, c.dtmThreeYearAnniversary,
        c.lngFKAEPensionSchemeType, c.blnPostponeAssessonStaging, c.blnPostponeNewEmployees, c.blnEnableEJPostponement,
        c.blnAEActionPlanCreated, c.blnAECostAnalysisProduced, c.blnAEEmployerDataVerified, c.blnAEDeclarationOfComplianceSubmitted,
        c.lngFKPensionFund, c.lngenmPensionCalculated, c.blnClosed
    FROM [dbo].[tblCompany] c) AS vwCompanyAutoEnrolmentStatus1
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyDefaultPensionSummaryRows]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection,
        f.lngPKPensionFund, f.strPensionFundName, f.strSchemeRef, f.dblEePercentage, f.dblErPercentage
    FROM [dbo].[tblCompany] c
    INNER JOIN [dbo].[tblPensionFund] f ON f.lngFKCompany = c.lngPKCompany
    WHERE f.blnDefaultAEPension = 1) AS vwCompanyDefaultPensionSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyPensionSyncScopeWhereRequired]
AS
SELECT *
FROM (SELECT DISTINCT c.lngPKCompany, c.strCompanyName, f.lngPKPensionFund, f.strSchemeRef
    FROM [dbo].[tblCompany] c
    INNER JOIN [dbo].[tblPensionFund] f ON f.lngFKCompany = c.lngPKCompany
    WHERE f.blnPensionSync = 1 AND c.blnClosed = 0) AS vwSelectCompanyPensionSyncScopeWhereRequired
ORDER BY strCompanyName
GO

CREATE PROCEDURE [dbo].[spxSelectEmployeeAutoEnrolmentActivityRows]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, c.lngFKSection, c.strCompanyName, e.strStaffNo, e.strSurname, e.strForenames, e.lngAECategory,
        e.dtmAEEmployeeEligibleDate, e.dtmAESchemeJoinDate, e.dtmWorkerPostponeDate, e.dtmJobholderOptOut, e.blnActiveAEPension,
        e.lngFKLUPayFrequency,
        h.lngPKAutoEnrolHistory, h.lngAutoEnrolType, h.dtmTypeDate, p.lngPayWM
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    INNER JOIN [dbo].[tblAutoEnrolHistory] h ON h.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay) AS vwEmployeeAutoEnrolmentActivity
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectEmployeeAutoEnrolmentContributionSummary]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, c.lngFKSection, c.strCompanyName, e.strStaffNo, e.strSurname, e.strForenames, e.lngAECategory,
        e.dtmAEEmployeeEligibleDate, e.dtmAESchemeJoinDate, e.dtmWorkerPostponeDate, e.dtmJobholderOptOut, e.blnActiveAEPension,
        e.lngFKLUPayFrequency,
        p.lngPKPay, p.lngPayWM, p.lngTaxWM, p.dblGrossPay, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwEmployeeAutoEnrolmentContributionSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY lngFKCompany, strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectEmployeeAutoEnrolmentSummary]
    @lngFKSection [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, c.lngFKSection, c.strCompanyName, e.strStaffNo, e.strSurname, e.strForenames, e.lngAECategory,
        e.dtmAEEmployeeEligibleDate, e.dtmAESchemeJoinDate, e.dtmWorkerPostponeDate, e.dtmJobholderOptOut, e.blnActiveAEPension,
        e.lngFKLUPayFrequency
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany) AS vwEmployeeAutoEnrolmentSummary
WHERE (@lngFKSection = 0 OR lngFKSection = @lngFKSection) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
ORDER BY lngFKCompany, strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectNESTContributions]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngFKPaymentSource [int],
    @lngTaxWM [int]
AS
SELECT e.lngPKEmployee, e.strNINumber, e.strSurname, e.strForenames, p.lngPKPay, p.lngTaxWM, p.dtmPayDate,
    pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution
FROM [dbo].[tblPay] p
INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay
WHERE e.lngFKCompany = @lngFKCompany AND p.lngFKLUPayFrequency = @lngFKLUPayFrequency AND e.lngFKPaymentSource = @lngFKPaymentSource
    AND p.lngTaxWM = @lngTaxWM
ORDER BY e.strSurname, e.strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectNESTContributionsCeased]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngFKPaymentSource [int],
    @dtmPRPStart [datetime],
    @dtmPRPEnd [datetime]
AS
SELECT e.lngPKEmployee, e.strNINumber, e.strSurname, e.strForenames, p.lngPKPay, p.lngTaxWM, p.dtmPayDate,
    pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution
FROM [dbo].[tblPay] p
INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay
WHERE e.lngFKCompany = @lngFKCompany AND p.lngFKLUPayFrequency = @lngFKLUPayFrequency AND e.lngFKPaymentSource = @lngFKPaymentSource
    AND e.dtmDateEmpCeasedContribs BETWEEN @dtmPRPStart AND @dtmPRPEnd
ORDER BY e.strSurname, e.strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectNESTEnrolWorkerByEmployee]
    @lngFKEmployee [int],
    @lngFKLUPayFrequency [int],
    @dtmPRPStart [datetime],
    @dtmPRPEnd [datetime]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.lngFKLUPayFrequency, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.lngFKPaymentSource, ep.lngFKPensionFund
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblEmployeePensionFund] ep ON ep.lngFKEmployee = e.lngPKEmployee
    WHERE ep.blnAEPension = 1) AS vwNESTEnrolWorkers
WHERE lngPKEmployee = @lngFKEmployee AND lngFKLUPayFrequency = @lngFKLUPayFrequency AND dtmAESchemeJoinDate BETWEEN @dtmPRPStart AND @dtmPRPEnd
GO

CREATE PROCEDURE [dbo].[spxSelectNESTEnrolWorkersByCompany]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @dtmPRPStart [datetime],
    @dtmPRPEnd [datetime]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.lngFKLUPayFrequency, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.lngFKPaymentSource, ep.lngFKPensionFund
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblEmployeePensionFund] ep ON ep.lngFKEmployee = e.lngPKEmployee
    WHERE ep.blnAEPension = 1) AS vwNESTEnrolWorkers
WHERE lngFKCompany = @lngFKCompany AND lngFKLUPayFrequency = @lngFKLUPayFrequency AND dtmAESchemeJoinDate BETWEEN @dtmPRPStart AND @dtmPRPEnd
ORDER BY strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectNonEnrolmentLetterByAutoEnrolHistory]
    @lngPKAutoEnrolHistory [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strNonEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 4) AS vwNonEnrolmentLetter
WHERE lngPKAutoEnrolHistory = @lngPKAutoEnrolHistory
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectNonEnrolmentLetterByEmployee]
    @strEmployeePKs [nvarchar](255)
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strNonEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 4) AS vwNonEnrolmentLetter
WHERE ',' + REPLACE(@strEmployeePKs, ' ', '') + ',' LIKE '%,' + CAST(lngFKEmployee AS nvarchar(20)) + ',%'
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectNonEnrolmentLettersByCompany]
    @lngPKCompany [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strNonEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 4) AS vwNonEnrolmentLetter
WHERE lngFKCompany = @lngPKCompany
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectNonEnrolmentLettersByPayPeriod]
    @lngPKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strNonEnrolmentLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 4) AS vwNonEnrolmentLetter
WHERE lngFKCompany = @lngPKCompany AND lngPayWM = @lngPayWM AND lngFKLUPayFrequency = @lngFKLUPayFrequency
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisAllContributionsNotSubmittedThroughAPI]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND ISNULL(blnSubmittedThroughAPI, 0) = 0
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisFullMembership]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND dtmAESchemeJoinDate > '19000101'
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisPayPeriodContributions]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND (@lngFKLUPayFrequency = 0 OR lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR lngPayWM = @lngPayWM)
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisPayPeriodContributionsNotSubmittedThroughAPI]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND (@lngFKLUPayFrequency = 0 OR lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR lngPayWM = @lngPayWM)
    AND ISNULL(blnSubmittedThroughAPI, 0) = 0
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisPayPeriodMembership]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND (@lngFKLUPayFrequency = 0 OR lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR lngPayWM = @lngPayWM)
    AND dtmAESchemeJoinDate > '19000101'
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisPayPeriodMembershipNotSubmittedThroughAPI]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND (@lngFKLUPayFrequency = 0 OR lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR lngPayWM = @lngPayWM)
    AND dtmAESchemeJoinDate > '19000101' AND ISNULL(blnSubmittedThroughAPI, 0) = 0
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPapdisPreStagingAssessment]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmAESchemeJoinDate, e.dtmJobholderOptOut, e.lngAECategory, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency, p.dtmPayDate,
        p.dblGrossPay, pf.lngPKPayPensionFund, pf.lngFKPensionFund, pf.dblEEContribution, pf.dblERContribution, pf.blnSubmittedThroughAPI
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay) AS vwPapdis
WHERE (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany) AND (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND dtmAESchemeJoinDate <= '19000101'
ORDER BY strSurname, strForenames, lngPayWM
GO

CREATE PROCEDURE [dbo].[spxSelectPensionExportAllContributionsByPensionFund]
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmJoinDate, e.dtmAESchemeJoinDate, ep.lngFKPensionFund, ep.dtmPensionEndDate, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency,
        p.dtmPayDate, p.dblGrossPay, pf.dblEEContribution, pf.dblERContribution
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblEmployeePensionFund] ep ON ep.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay AND pf.lngFKPensionFund = ep.lngFKPensionFund) AS vwPensionExport
WHERE lngFKPensionFund = @lngFKPensionFund AND lngFKLUPayFrequency = @lngFKLUPayFrequency AND lngPayWM = @lngPayWM
    AND (dblEEContribution <> 0 OR dblERContribution <> 0)
ORDER BY strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectPensionExportAllEmployeesByPensionFund]
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmJoinDate, e.dtmAESchemeJoinDate, ep.lngFKPensionFund, ep.dtmPensionEndDate, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency,
        p.dtmPayDate, p.dblGrossPay, pf.dblEEContribution, pf.dblERContribution
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblEmployeePensionFund] ep ON ep.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay AND pf.lngFKPensionFund = ep.lngFKPensionFund) AS vwPensionExport
WHERE lngFKPensionFund = @lngFKPensionFund AND lngFKLUPayFrequency = @lngFKLUPayFrequency AND lngPayWM = @lngPayWM
ORDER BY strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectPensionExportAllNewMembersByPensionFund]
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @dtmPRPStart [datetime],
    @dtmPRPEnd [datetime]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmJoinDate, e.dtmAESchemeJoinDate, ep.lngFKPensionFund, ep.dtmPensionEndDate, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency,
        p.dtmPayDate, p.dblGrossPay, pf.dblEEContribution, pf.dblERContribution
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblEmployeePensionFund] ep ON ep.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay AND pf.lngFKPensionFund = ep.lngFKPensionFund) AS vwPensionExport
WHERE lngFKPensionFund = @lngFKPensionFund AND lngFKLUPayFrequency = @lngFKLUPayFrequency
    AND dtmAESchemeJoinDate BETWEEN @dtmPRPStart AND @dtmPRPEnd
ORDER BY strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectPensionExportJoinersByPensionFund]
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @dtmPRPStart [datetime],
    @dtmPRPEnd [datetime]
AS
SELECT *
FROM (SELECT e.lngPKEmployee, e.lngFKCompany, e.strStaffNo, e.strNINumber, e.strSurname, e.strForenames, e.dtmDOB,
        e.dtmJoinDate, e.dtmAESchemeJoinDate, ep.lngFKPensionFund, ep.dtmPensionEndDate, p.lngPKPay, p.lngPayWM, p.lngFKLUPayFrequency,
        p.dtmPayDate, p.dblGrossPay, pf.dblEEContribution, pf.dblERContribution
    FROM [dbo].[tblEmployee] e
    INNER JOIN [dbo].[tblEmployeePensionFund] ep ON ep.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPay] p ON p.lngFKEmployee = e.lngPKEmployee
    LEFT JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPay = p.lngPKPay AND pf.lngFKPensionFund = ep.lngFKPensionFund) AS vwPensionExport
WHERE lngFKPensionFund = @lngFKPensionFund AND lngFKLUPayFrequency = @lngFKLUPayFrequency
    AND dtmJoinDate BETWEEN @dtmPRPStart AND @dtmPRPEnd
ORDER BY strSurname, strForenames
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundByBeneficiaryTypeDescriptionAndCompany]
    @strBeneficiaryType [nvarchar](255),
    @lngFKCompany [int]
AS
SELECT f.*
FROM [dbo].[tblPensionFund] f
INNER JOIN [dbo].[tblBeneficiary] b ON b.lngPKBeneficiary = f.lngFKBeneficiary
INNER JOIN [dbo].[tblBeneficiaryType] t ON t.lngPKBeneficiaryType = b.lngFKBeneficiaryType
WHERE t.strBeneficiaryType = @strBeneficiaryType AND f.lngFKCompany = @lngFKCompany
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundByCompanyForPensionSync]
    @lngFKCompany [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKCompany = @lngFKCompany AND blnPensionSync = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundByGroupAndCompany]
    @strAEGroup [nvarchar](255),
    @lngFKCompany [int]
AS
SELECT f.*
FROM [dbo].[tblPensionFund] f
INNER JOIN [dbo].[tblAEGroup] g ON g.lngPKAEGroup = f.lngFKAEGroup
WHERE g.strAEGroup = @strAEGroup AND f.lngFKCompany = @lngFKCompany
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundByNESTGroupReference]
    @strNESTGroupReference [nvarchar](255)
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE strNESTGroupReference = @strNESTGroupReference
GO

CREATE PROCEDURE [dbo].[spxSelectPensionFundsAEForCompany]
    @lngFKCompany [int]
AS
SELECT *
FROM [dbo].[tblPensionFund]
WHERE lngFKCompany = @lngFKCompany AND lngAEPensionType > 0
GO

CREATE PROCEDURE [dbo].[spxSelectPostponementLetterByAutoEnrolHistory]
    @lngPKAutoEnrolHistory [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strPostponementLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 5) AS vwPostponementLetter
WHERE lngPKAutoEnrolHistory = @lngPKAutoEnrolHistory
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectPostponementLetterByEmployee]
    @strEmployeePKs [nvarchar](255)
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strPostponementLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 5) AS vwPostponementLetter
WHERE ',' + REPLACE(@strEmployeePKs, ' ', '') + ',' LIKE '%,' + CAST(lngFKEmployee AS nvarchar(20)) + ',%'
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectPostponementLettersByCompany]
    @lngPKCompany [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strPostponementLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 5) AS vwPostponementLetter
WHERE lngFKCompany = @lngPKCompany
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectPostponementLettersByPayPeriod]
    @lngPKCompany [int],
    @lngPayWM [int],
    @lngFKLUPayFrequency [int]
AS
SELECT *
FROM (SELECT h.lngPKAutoEnrolHistory, h.lngFKEmployee, h.lngAutoEnrolType, h.dtmTypeDate, h.lngenmLetterStatus, h.dtmLetterSent,
        e.lngFKCompany, e.strForenames, e.strSurname, e.strAddress1, e.strAddress2, e.strAddress3, e.strAddress4, e.strPostcode,
        p.lngPayWM, p.lngFKLUPayFrequency, c.strCompanyName, c.lngFKSection, c.strPostponementLetter AS strTemplate
    FROM [dbo].[tblAutoEnrolHistory] h
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
    INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = e.lngFKCompany
    LEFT JOIN [dbo].[tblPay] p ON p.lngPKPay = h.lngFKpay
    WHERE h.lngAutoEnrolType = 5) AS vwPostponementLetter
WHERE lngFKCompany = @lngPKCompany AND lngPayWM = @lngPayWM AND lngFKLUPayFrequency = @lngFKLUPayFrequency
ORDER BY lngFKCompany, strSurname, strForenames, dtmTypeDate
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutoEnrolmentStatusForFilterAndCount]
AS
SELECT *
FROM (SELECT c.lngPKCompany, c.lngPKCompany AS lngFKCompany, c.strCompanyName, c.lngFKSection, c.dtmDutyStart, c.dtmThreeYearAnniversary,
        c.lngFKAEPensionSchemeType, c.blnPostponeAssessonStaging, c.blnPostponeNewEmployees, c.blnEnableEJPostponement,
        c.blnAEActionPlanCreated, c.blnAECostAnalysisProduced, c.blnAEEmployerDataVerified, c.blnAEDeclarationOfComplianceSubmitted,
        c.lngFKPensionFund, c.lngenmPensionCalculated, c.blnClosed
    FROM [dbo].[tblCompany] c) AS vwCompanyAutoEnrolmentStatus2
WHERE blnClosed = 0 ORDER BY strCompanyName
GO

-- The portal readers: the view vwPortalPensionFund, written as a subquery, gives the columns of
-- dstxPortalPensionFund.

CREATE PROCEDURE [dbo].[spxSelectPortalPensionFund]
    @lngPK [int]
AS
SELECT blnDefaultAEPension,
       blnERNISavingIncluded,
       blnEmployeeCalcBetweenAELowerAndUpper,
       blnErCalcBetweenAELowerAndUpper,
       blnMaxContribution,
       blnNetPayArrangement,
       blnPapdisFormat,
       blnQualifyingScheme,
       blnSalaryExchange,
       blnSelfCertified,
       dblEePercentage,
       dblErNICReinvestment,
       dblErPercentage,
       dblMaximumContribution,
       dblMinEEContribution,
       dblMinTotalContribution,
       lngAEPensionType,
       lngFKAEGroup,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       lngPKPensionFund,
       lngWPKPensionFund,
       lngenmPortalRowStatus,
       strNOWERCode,
       strNOWPayCode,
       strNOWSchemeCode,
       strPensionFundName,
       strSchemeRef
FROM (SELECT *
    FROM [dbo].[tblPensionFund]) AS vwPortalPensionFund
WHERE lngPKPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalPensionFundAll]
AS
SELECT blnDefaultAEPension,
       blnERNISavingIncluded,
       blnEmployeeCalcBetweenAELowerAndUpper,
       blnErCalcBetweenAELowerAndUpper,
       blnMaxContribution,
       blnNetPayArrangement,
       blnPapdisFormat,
       blnQualifyingScheme,
       blnSalaryExchange,
       blnSelfCertified,
       dblEePercentage,
       dblErNICReinvestment,
       dblErPercentage,
       dblMaximumContribution,
       dblMinEEContribution,
       dblMinTotalContribution,
       lngAEPensionType,
       lngFKAEGroup,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       lngPKPensionFund,
       lngWPKPensionFund,
       lngenmPortalRowStatus,
       strNOWERCode,
       strNOWPayCode,
       strNOWSchemeCode,
       strPensionFundName,
       strSchemeRef
FROM (SELECT *
    FROM [dbo].[tblPensionFund]) AS vwPortalPensionFund
GO

CREATE PROCEDURE [dbo].[spxSelectPortalPensionFundPendingUploadByCompany]
    @lngFKCompany [int]
AS
SELECT blnDefaultAEPension,
       blnERNISavingIncluded,
       blnEmployeeCalcBetweenAELowerAndUpper,
       blnErCalcBetweenAELowerAndUpper,
       blnMaxContribution,
       blnNetPayArrangement,
       blnPapdisFormat,
       blnQualifyingScheme,
       blnSalaryExchange,
       blnSelfCertified,
       dblEePercentage,
       dblErNICReinvestment,
       dblErPercentage,
       dblMaximumContribution,
       dblMinEEContribution,
       dblMinTotalContribution,
       lngAEPensionType,
       lngFKAEGroup,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       lngPKPensionFund,
       lngWPKPensionFund,
       lngenmPortalRowStatus,
       strNOWERCode,
       strNOWPayCode,
       strNOWSchemeCode,
       strPensionFundName,
       strSchemeRef
FROM (SELECT *
    FROM [dbo].[tblPensionFund]) AS vwPortalPensionFund
WHERE lngFKCompany = @lngFKCompany AND lngenmPortalRowStatus <> 0
GO
