-- tblIRRemittanceExcludeCT: the IR remittance exclude CT rows, with the procedures of clsDALIRRemittanceExcludeCT.

CREATE TABLE [dbo].[tblIRRemittanceExcludeCT](
    [lngPKIRRemittanceExcludeCT] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLUTaxYear] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    [lngPKReportIRRemittance] [int] NOT NULL DEFAULT 0,
    [lngPayPeriod] [int] NOT NULL DEFAULT 0,
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [strPayPeriodDesc] [nvarchar](255) NOT NULL DEFAULT '',
    [dblIncomeTax] [float] NOT NULL DEFAULT 0,
    [dblSLoan] [float] NOT NULL DEFAULT 0,
    [dblTaxCredits] [float] NOT NULL DEFAULT 0,
    [dblNetNic] [float] NOT NULL DEFAULT 0,
    [dblSicknessPaymentRec] [float] NOT NULL DEFAULT 0,
    [dblMaternityPaymentRec] [float] NOT NULL DEFAULT 0,
    [dblMaternityPaymentNIComp] [float] NOT NULL DEFAULT 0,
    [dblPaternityPaymentRec] [float] NOT NULL DEFAULT 0,
    [dblPaternityPaymentNIComp] [float] NOT NULL DEFAULT 0,
    [dblAdoptionPaymentRec] [float] NOT NULL DEFAULT 0,
    [dblAdoptionPaymentNIComp] [float] NOT NULL DEFAULT 0,
    [dblSubContractorTax] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKIRRemittanceExcludeCT] PRIMARY KEY ([lngPKIRRemittanceExcludeCT])
)
GO

CREATE PROCEDURE [dbo].[spSelect1IRRemittanceExcludeCT]
    @lngPK [int]
AS
SELECT lngPKIRRemittanceExcludeCT,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser,
       lngPKReportIRRemittance
FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngPKIRRemittanceExcludeCT = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllIRRemittanceExcludeCT]
AS
SELECT lngPKIRRemittanceExcludeCT,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser,
       lngPKReportIRRemittance
FROM [dbo].[tblIRRemittanceExcludeCT]
GO

CREATE PROCEDURE [dbo].[spDelete1IRRemittanceExcludeCT]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngPKIRRemittanceExcludeCT = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllIRRemittanceExcludeCT]
AS
DELETE FROM [dbo].[tblIRRemittanceExcludeCT]
GO

CREATE PROCEDURE [dbo].[spInsertIRRemittanceExcludeCT]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUTaxYear [int],
    @lngFKUser [int],
    @lngPKReportIRRemittance [int]
AS
INSERT INTO [dbo].[tblIRRemittanceExcludeCT] (lngFKCompany, lngFKLUPayFrequency, lngFKLUTaxYear, lngFKUser, lngPKReportIRRemittance)
VALUES (@lngFKCompany, @lngFKLUPayFrequency, @lngFKLUTaxYear, @lngFKUser, @lngPKReportIRRemittance)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateIRRemittanceExcludeCT]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUTaxYear [int],
    @lngFKUser [int],
    @lngPKReportIRRemittance [int]
AS
UPDATE [dbo].[tblIRRemittanceExcludeCT]
SET lngFKCompany = @lngFKCompany,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLUTaxYear = @lngFKLUTaxYear,
    lngFKUser = @lngFKUser,
    lngPKReportIRRemittance = @lngPKReportIRRemittance
WHERE lngPKIRRemittanceExcludeCT = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForIRRemittanceExcludeCTByCompany]
    @lngFK [int]
AS
SELECT lngPKIRRemittanceExcludeCT,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser,
       lngPKReportIRRemittance
FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForIRRemittanceExcludeCTByLUPayFrequency]
    @lngFK [int]
AS
SELECT lngPKIRRemittanceExcludeCT,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser,
       lngPKReportIRRemittance
FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForIRRemittanceExcludeCTByLUTaxYear]
    @lngFK [int]
AS
SELECT lngPKIRRemittanceExcludeCT,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser,
       lngPKReportIRRemittance
FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForIRRemittanceExcludeCTByUser]
    @lngFK [int]
AS
SELECT lngPKIRRemittanceExcludeCT,
       lngFKCompany,
       lngFKLUPayFrequency,
       lngFKLUTaxYear,
       lngFKUser,
       lngPKReportIRRemittance
FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForIRRemittanceExcludeCTByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForIRRemittanceExcludeCTByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForIRRemittanceExcludeCTByLUTaxYear]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForIRRemittanceExcludeCTByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblIRRemittanceExcludeCT]
WHERE lngFKUser = @lngFK
GO
