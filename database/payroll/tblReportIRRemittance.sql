-- tblReportIRRemittance: the report IR remittance rows, with the procedures of clsDALReportIRRemittance.

CREATE TABLE [dbo].[tblReportIRRemittance](
    [lngPKReportIRRemittance] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLUTaxYear] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportIRRemittance] PRIMARY KEY ([lngPKReportIRRemittance])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportIRRemittance]
    @lngPK [int]
AS
SELECT lngPKReportIRRemittance,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser
FROM [dbo].[tblReportIRRemittance]
WHERE lngPKReportIRRemittance = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportIRRemittance]
AS
SELECT lngPKReportIRRemittance,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser
FROM [dbo].[tblReportIRRemittance]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportIRRemittance]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportIRRemittance]
WHERE lngPKReportIRRemittance = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportIRRemittance]
AS
DELETE FROM [dbo].[tblReportIRRemittance]
GO

CREATE PROCEDURE [dbo].[spInsertReportIRRemittance]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUTaxYear [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblReportIRRemittance] (lngFKCompany, lngFKLUPayFrequency, lngFKLUTaxYear, lngFKUser)
VALUES (@lngFKCompany, @lngFKLUPayFrequency, @lngFKLUTaxYear, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportIRRemittance]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUTaxYear [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblReportIRRemittance]
SET lngFKCompany = @lngFKCompany,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLUTaxYear = @lngFKLUTaxYear,
    lngFKUser = @lngFKUser
WHERE lngPKReportIRRemittance = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportIRRemittanceByCompany]
    @lngFK [int]
AS
SELECT lngPKReportIRRemittance,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser
FROM [dbo].[tblReportIRRemittance]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportIRRemittanceByLUPayFrequency]
    @lngFK [int]
AS
SELECT lngPKReportIRRemittance,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser
FROM [dbo].[tblReportIRRemittance]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportIRRemittanceByLUTaxYear]
    @lngFK [int]
AS
SELECT lngPKReportIRRemittance,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser
FROM [dbo].[tblReportIRRemittance]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportIRRemittanceByUser]
    @lngFK [int]
AS
SELECT lngPKReportIRRemittance,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser
FROM [dbo].[tblReportIRRemittance]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportIRRemittanceByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportIRRemittance]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportIRRemittanceByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportIRRemittance]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportIRRemittanceByLUTaxYear]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportIRRemittance]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportIRRemittanceByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportIRRemittance]
WHERE lngFKUser = @lngFK
GO

-- The HMRC remittance report (report 2001): the pay period rows of the user's report run for the
-- company in the pay periods chosen, which the payroll program writes before the report is shown
-- and which the report's post-processing removes.
CREATE PROCEDURE [dbo].[spxSelectReportHMRCRemittance]
    @lngFKUser [int],
    @lngFKCompany [int],
    @lngStartPayPeriod [int],
    @lngEndPayPeriod [int]
AS
SELECT c.strCompanyName, d.strPayPeriodDesc, d.dblIncomeTax, d.dblSLoan, d.dblTaxCredits, d.dblNetNic,
       d.dblSicknessPaymentRec, d.dblMaternityPaymentRec, d.dblMaternityPaymentNIComp, d.dblPaternityPaymentRec,
       d.dblPaternityPaymentNIComp, d.dblAdoptionPaymentRec, d.dblAdoptionPaymentNIComp, d.dblSubContractorTax
FROM [dbo].[tblReportIRRemittance] r
INNER JOIN [dbo].[tblIRRemittanceExcludeCT] d ON d.lngPKReportIRRemittance = r.lngPKReportIRRemittance
INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = r.lngFKCompany
WHERE r.lngFKUser = @lngFKUser AND r.lngFKCompany = @lngFKCompany
  AND d.lngPayPeriod BETWEEN @lngStartPayPeriod AND @lngEndPayPeriod
ORDER BY c.strCompanyName, d.lngSortOrder, d.lngPayPeriod
GO
