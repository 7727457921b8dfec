-- tblDefaultCompany: the default company rows, with the procedures of clsDALDefaultCompany.

CREATE TABLE [dbo].[tblDefaultCompany](
    [lngPKDefaultCompany] [int] IDENTITY(1,1) NOT NULL,
    [blnEmpOutOfUK] [bit] NOT NULL DEFAULT 0,
    [blnEmpPaidtoThirdParty] [bit] NOT NULL DEFAULT 0,
    [blnExpensesorBenefits] [bit] NOT NULL DEFAULT 0,
    [blnFreeOfTaxPayments] [bit] NOT NULL DEFAULT 0,
    [strNormalHoursWorked] [nvarchar](255) NOT NULL DEFAULT '',
    [blnP11DDue] [bit] NOT NULL DEFAULT 0,
    [blnServicePayments] [bit] NOT NULL DEFAULT 0,
    [lngFKBankAccount] [int] NOT NULL DEFAULT 0,
    [lngFKContact] [int] NOT NULL DEFAULT 0,
    [lngFKLUBACSFileFormat] [int] NOT NULL DEFAULT 0,
    [lngFKLUCHAPSFileFormat] [int] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLUPaymentMethod] [int] NOT NULL DEFAULT 0,
    [lngFKLUPensionSchemeType] [int] NOT NULL DEFAULT 0,
    [lngFKPayslipReport] [int] NOT NULL DEFAULT 0,
    [lngFKSection] [int] NOT NULL DEFAULT 0,
    [lngFKTaxDistrict] [int] NOT NULL DEFAULT 0,
    [dtmFirstFourWeeklyPayPeriodEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstFourWeeklyPayslipDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstMonthlyPayPeriodEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstMonthlyPayslipDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstTwoWeeklyPayPeriodEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstTwoWeeklyPayslipDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstWeeklyPayPeriodEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmFirstWeeklyPayslipDate] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKDefaultCompany] PRIMARY KEY ([lngPKDefaultCompany])
)
GO

CREATE PROCEDURE [dbo].[spSelect1DefaultCompany]
    @lngPK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngPKDefaultCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllDefaultCompany]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
GO

CREATE PROCEDURE [dbo].[spDelete1DefaultCompany]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngPKDefaultCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllDefaultCompany]
AS
DELETE FROM [dbo].[tblDefaultCompany]
GO

CREATE PROCEDURE [dbo].[spInsertDefaultCompany]
    @lngFKBankAccount [int],
    @lngFKContact [int],
    @lngFKLUBACSFileFormat [int],
    @lngFKLUCHAPSFileFormat [int],
    @lngFKLUNICode [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUPaymentMethod [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKPayslipReport [int],
    @lngFKSection [int],
    @lngFKTaxDistrict [int],
    @dtmFirstFourWeeklyPayPeriodEndDate [datetime],
    @dtmFirstFourWeeklyPayslipDate [datetime],
    @dtmFirstMonthlyPayPeriodEndDate [datetime],
    @dtmFirstMonthlyPayslipDate [datetime],
    @dtmFirstTwoWeeklyPayPeriodEndDate [datetime],
    @dtmFirstTwoWeeklyPayslipDate [datetime],
    @dtmFirstWeeklyPayPeriodEndDate [datetime],
    @dtmFirstWeeklyPayslipDate [datetime]
AS
INSERT INTO [dbo].[tblDefaultCompany] (lngFKBankAccount, lngFKContact, lngFKLUBACSFileFormat, lngFKLUCHAPSFileFormat, lngFKLUNICode, lngFKLUPayFrequency, lngFKLUPaymentMethod, lngFKLUPensionSchemeType, lngFKPayslipReport, lngFKSection, lngFKTaxDistrict, dtmFirstFourWeeklyPayPeriodEndDate, dtmFirstFourWeeklyPayslipDate, dtmFirstMonthlyPayPeriodEndDate, dtmFirstMonthlyPayslipDate, dtmFirstTwoWeeklyPayPeriodEndDate, dtmFirstTwoWeeklyPayslipDate, dtmFirstWeeklyPayPeriodEndDate, dtmFirstWeeklyPayslipDate)
VALUES (@lngFKBankAccount, @lngFKContact, @lngFKLUBACSFileFormat, @lngFKLUCHAPSFileFormat, @lngFKLUNICode, @lngFKLUPayFrequency, @lngFKLUPaymentMethod, @lngFKLUPensionSchemeType, @lngFKPayslipReport, @lngFKSection, @lngFKTaxDistrict, @dtmFirstFourWeeklyPayPeriodEndDate, @dtmFirstFourWeeklyPayslipDate, @dtmFirstMonthlyPayPeriodEndDate, @dtmFirstMonthlyPayslipDate, @dtmFirstTwoWeeklyPayPeriodEndDate, @dtmFirstTwoWeeklyPayslipDate, @dtmFirstWeeklyPayPeriodEndDate, @dtmFirstWeeklyPayslipDate)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateDefaultCompany]
    @lngPK [int],
    @lngFKBankAccount [int],
    @lngFKContact [int],
    @lngFKLUBACSFileFormat [int],
    @lngFKLUCHAPSFileFormat [int],
    @lngFKLUNICode [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUPaymentMethod [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKPayslipReport [int],
    @lngFKSection [int],
    @lngFKTaxDistrict [int],
    @dtmFirstFourWeeklyPayPeriodEndDate [datetime],
    @dtmFirstFourWeeklyPayslipDate [datetime],
    @dtmFirstMonthlyPayPeriodEndDate [datetime],
    @dtmFirstMonthlyPayslipDate [datetime],
    @dtmFirstTwoWeeklyPayPeriodEndDate [datetime],
    @dtmFirstTwoWeeklyPayslipDate [datetime],
    @dtmFirstWeeklyPayPeriodEndDate [datetime],
    @dtmFirstWeeklyPayslipDate [datetime]
AS
UPDATE [dbo].[tblDefaultCompany]
SET lngFKBankAccount = @lngFKBankAccount,
    lngFKContact = @lngFKContact,
    lngFKLUBACSFileFormat = @lngFKLUBACSFileFormat,
    lngFKLUCHAPSFileFormat = @lngFKLUCHAPSFileFormat,
    lngFKLUNICode = @lngFKLUNICode,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLUPaymentMethod = @lngFKLUPaymentMethod,
    lngFKLUPensionSchemeType = @lngFKLUPensionSchemeType,
    lngFKPayslipReport = @lngFKPayslipReport,
    lngFKSection = @lngFKSection,
    lngFKTaxDistrict = @lngFKTaxDistrict,
    dtmFirstFourWeeklyPayPeriodEndDate = @dtmFirstFourWeeklyPayPeriodEndDate,
    dtmFirstFourWeeklyPayslipDate = @dtmFirstFourWeeklyPayslipDate,
    dtmFirstMonthlyPayPeriodEndDate = @dtmFirstMonthlyPayPeriodEndDate,
    dtmFirstMonthlyPayslipDate = @dtmFirstMonthlyPayslipDate,
    dtmFirstTwoWeeklyPayPeriodEndDate = @dtmFirstTwoWeeklyPayPeriodEndDate,
    dtmFirstTwoWeeklyPayslipDate = @dtmFirstTwoWeeklyPayslipDate,
    dtmFirstWeeklyPayPeriodEndDate = @dtmFirstWeeklyPayPeriodEndDate,
    dtmFirstWeeklyPayslipDate = @dtmFirstWeeklyPayslipDate
WHERE lngPKDefaultCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByBankAccount]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByContact]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByLUBACSFileFormat]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUBACSFileFormat = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByLUCHAPSFileFormat]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUCHAPSFileFormat = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByLUNICode]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByLUPayFrequency]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByLUPaymentMethod]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByLUPensionSchemeType]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByPayslipReport]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKPayslipReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyBySection]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDefaultCompanyByTaxDistrict]
    @lngFK [int]
AS
SELECT lngPKDefaultCompany,
       lngFKBankAccount,
       lngFKContact,
       lngFKLUBACSFileFormat,
       lngFKLUCHAPSFileFormat,
       lngFKLUNICode,
       lngFKLUPayFrequency,
       lngFKLUPaymentMethod,
       lngFKLUPensionSchemeType,
       lngFKPayslipReport,
       lngFKSection,
       lngFKTaxDistrict,
       dtmFirstFourWeeklyPayPeriodEndDate,
       dtmFirstFourWeeklyPayslipDate,
       dtmFirstMonthlyPayPeriodEndDate,
       dtmFirstMonthlyPayslipDate,
       dtmFirstTwoWeeklyPayPeriodEndDate,
       dtmFirstTwoWeeklyPayslipDate,
       dtmFirstWeeklyPayPeriodEndDate,
       dtmFirstWeeklyPayslipDate
FROM [dbo].[tblDefaultCompany]
WHERE lngFKTaxDistrict = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByBankAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByContact]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByLUBACSFileFormat]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUBACSFileFormat = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByLUCHAPSFileFormat]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUCHAPSFileFormat = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByLUPaymentMethod]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByLUPensionSchemeType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByPayslipReport]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKPayslipReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyBySection]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDefaultCompanyByTaxDistrict]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDefaultCompany]
WHERE lngFKTaxDistrict = @lngFK
GO
