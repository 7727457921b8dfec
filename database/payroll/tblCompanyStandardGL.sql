-- tblCompanyStandardGL: the company standard GL rows, with the procedures of clsDALCompanyStandardGL.

CREATE TABLE [dbo].[tblCompanyStandardGL](
    [lngPKCompanyStandardGL] [int] IDENTITY(1,1) NOT NULL,
    [lngFKBS_AEODeductions] [int] NOT NULL DEFAULT 0,
    [lngFKBS_ASPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKBS_ASPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKBS_EmployeePension] [int] NOT NULL DEFAULT 0,
    [lngFKBS_EmployerPension] [int] NOT NULL DEFAULT 0,
    [lngFKBS_LoanDeductions] [int] NOT NULL DEFAULT 0,
    [lngFKBS_NetEmployeeNI] [int] NOT NULL DEFAULT 0,
    [lngFKBS_NetEmployerNI] [int] NOT NULL DEFAULT 0,
    [lngFKBS_NetPay] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SAPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SAPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SMPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SMPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SPPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SPPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKBS_SSPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKBS_ShPPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKBS_ShPPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKBS_StudentLoan] [int] NOT NULL DEFAULT 0,
    [lngFKBS_TaxPaid] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKPLSalarayExchange] [int] NOT NULL DEFAULT 0,
    [lngFKPL_AEOAdminCharges] [int] NOT NULL DEFAULT 0,
    [lngFKPL_ASPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKPL_ASPPaid] [int] NOT NULL DEFAULT 0,
    [lngFKPL_ASPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKPL_BasicPay] [int] NOT NULL DEFAULT 0,
    [lngFKPL_EmployerPension] [int] NOT NULL DEFAULT 0,
    [lngFKPL_NetEmployerNI] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SAPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SAPPaid] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SAPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SMPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SMPPaid] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SMPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SPPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SPPPaid] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SPPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SSPPaid] [int] NOT NULL DEFAULT 0,
    [lngFKPL_SSPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKPL_ShPPCompensation] [int] NOT NULL DEFAULT 0,
    [lngFKPL_ShPPPaid] [int] NOT NULL DEFAULT 0,
    [lngFKPL_ShPPRecovery] [int] NOT NULL DEFAULT 0,
    [lngFKPL_TotalGrossPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyStandardGL] PRIMARY KEY ([lngPKCompanyStandardGL])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyStandardGL]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngPKCompanyStandardGL = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyStandardGL]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyStandardGL]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngPKCompanyStandardGL = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyStandardGL]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyStandardGL]
    @lngFKBS_AEODeductions [int],
    @lngFKBS_ASPCompensation [int],
    @lngFKBS_ASPRecovery [int],
    @lngFKBS_EmployeePension [int],
    @lngFKBS_EmployerPension [int],
    @lngFKBS_LoanDeductions [int],
    @lngFKBS_NetEmployeeNI [int],
    @lngFKBS_NetEmployerNI [int],
    @lngFKBS_NetPay [int],
    @lngFKBS_SAPCompensation [int],
    @lngFKBS_SAPRecovery [int],
    @lngFKBS_SMPCompensation [int],
    @lngFKBS_SMPRecovery [int],
    @lngFKBS_SPPCompensation [int],
    @lngFKBS_SPPRecovery [int],
    @lngFKBS_SSPRecovery [int],
    @lngFKBS_ShPPCompensation [int],
    @lngFKBS_ShPPRecovery [int],
    @lngFKBS_StudentLoan [int],
    @lngFKBS_TaxPaid [int],
    @lngFKCompany [int],
    @lngFKPLSalarayExchange [int],
    @lngFKPL_AEOAdminCharges [int],
    @lngFKPL_ASPCompensation [int],
    @lngFKPL_ASPPaid [int],
    @lngFKPL_ASPRecovery [int],
    @lngFKPL_BasicPay [int],
    @lngFKPL_EmployerPension [int],
    @lngFKPL_NetEmployerNI [int],
    @lngFKPL_SAPCompensation [int],
    @lngFKPL_SAPPaid [int],
    @lngFKPL_SAPRecovery [int],
    @lngFKPL_SMPCompensation [int],
    @lngFKPL_SMPPaid [int],
    @lngFKPL_SMPRecovery [int],
    @lngFKPL_SPPCompensation [int],
    @lngFKPL_SPPPaid [int],
    @lngFKPL_SPPRecovery [int],
    @lngFKPL_SSPPaid [int],
    @lngFKPL_SSPRecovery [int],
    @lngFKPL_ShPPCompensation [int],
    @lngFKPL_ShPPPaid [int],
    @lngFKPL_ShPPRecovery [int],
    @lngFKPL_TotalGrossPay [int]
AS
INSERT INTO [dbo].[tblCompanyStandardGL] (lngFKBS_AEODeductions, lngFKBS_ASPCompensation, lngFKBS_ASPRecovery, lngFKBS_EmployeePension, lngFKBS_EmployerPension, lngFKBS_LoanDeductions, lngFKBS_NetEmployeeNI, lngFKBS_NetEmployerNI, lngFKBS_NetPay, lngFKBS_SAPCompensation, lngFKBS_SAPRecovery, lngFKBS_SMPCompensation, lngFKBS_SMPRecovery, lngFKBS_SPPCompensation, lngFKBS_SPPRecovery, lngFKBS_SSPRecovery, lngFKBS_ShPPCompensation, lngFKBS_ShPPRecovery, lngFKBS_StudentLoan, lngFKBS_TaxPaid, lngFKCompany, lngFKPLSalarayExchange, lngFKPL_AEOAdminCharges, lngFKPL_ASPCompensation, lngFKPL_ASPPaid, lngFKPL_ASPRecovery, lngFKPL_BasicPay, lngFKPL_EmployerPension, lngFKPL_NetEmployerNI, lngFKPL_SAPCompensation, lngFKPL_SAPPaid, lngFKPL_SAPRecovery, lngFKPL_SMPCompensation, lngFKPL_SMPPaid, lngFKPL_SMPRecovery, lngFKPL_SPPCompensation, lngFKPL_SPPPaid, lngFKPL_SPPRecovery, lngFKPL_SSPPaid, lngFKPL_SSPRecovery, lngFKPL_ShPPCompensation, lngFKPL_ShPPPaid, lngFKPL_ShPPRecovery, lngFKPL_TotalGrossPay)
VALUES (@lngFKBS_AEODeductions, @lngFKBS_ASPCompensation, @lngFKBS_ASPRecovery, @lngFKBS_EmployeePension, @lngFKBS_EmployerPension, @lngFKBS_LoanDeductions, @lngFKBS_NetEmployeeNI, @lngFKBS_NetEmployerNI, @lngFKBS_NetPay, @lngFKBS_SAPCompensation, @lngFKBS_SAPRecovery, @lngFKBS_SMPCompensation, @lngFKBS_SMPRecovery, @lngFKBS_SPPCompensation, @lngFKBS_SPPRecovery, @lngFKBS_SSPRecovery, @lngFKBS_ShPPCompensation, @lngFKBS_ShPPRecovery, @lngFKBS_StudentLoan, @lngFKBS_TaxPaid, @lngFKCompany, @lngFKPLSalarayExchange, @lngFKPL_AEOAdminCharges, @lngFKPL_ASPCompensation, @lngFKPL_ASPPaid, @lngFKPL_ASPRecovery, @lngFKPL_BasicPay, @lngFKPL_EmployerPension, @lngFKPL_NetEmployerNI, @lngFKPL_SAPCompensation, @lngFKPL_SAPPaid, @lngFKPL_SAPRecovery, @lngFKPL_SMPCompensation, @lngFKPL_SMPPaid, @lngFKPL_SMPRecovery, @lngFKPL_SPPCompensation, @lngFKPL_SPPPaid, @lngFKPL_SPPRecovery, @lngFKPL_SSPPaid, @lngFKPL_SSPRecovery, @lngFKPL_ShPPCompensation, @lngFKPL_ShPPPaid, @lngFKPL_ShPPRecovery, @lngFKPL_TotalGrossPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyStandardGL]
    @lngPK [int],
    @lngFKBS_AEODeductions [int],
    @lngFKBS_ASPCompensation [int],
    @lngFKBS_ASPRecovery [int],
    @lngFKBS_EmployeePension [int],
    @lngFKBS_EmployerPension [int],
    @lngFKBS_LoanDeductions [int],
    @lngFKBS_NetEmployeeNI [int],
    @lngFKBS_NetEmployerNI [int],
    @lngFKBS_NetPay [int],
    @lngFKBS_SAPCompensation [int],
    @lngFKBS_SAPRecovery [int],
    @lngFKBS_SMPCompensation [int],
    @lngFKBS_SMPRecovery [int],
    @lngFKBS_SPPCompensation [int],
    @lngFKBS_SPPRecovery [int],
    @lngFKBS_SSPRecovery [int],
    @lngFKBS_ShPPCompensation [int],
    @lngFKBS_ShPPRecovery [int],
    @lngFKBS_StudentLoan [int],
    @lngFKBS_TaxPaid [int],
    @lngFKCompany [int],
    @lngFKPLSalarayExchange [int],
    @lngFKPL_AEOAdminCharges [int],
    @lngFKPL_ASPCompensation [int],
    @lngFKPL_ASPPaid [int],
    @lngFKPL_ASPRecovery [int],
    @lngFKPL_BasicPay [int],
    @lngFKPL_EmployerPension [int],
    @lngFKPL_NetEmployerNI [int],
    @lngFKPL_SAPCompensation [int],
    @lngFKPL_SAPPaid [int],
    @lngFKPL_SAPRecovery [int],
    @lngFKPL_SMPCompensation [int],
    @lngFKPL_SMPPaid [int],
    @lngFKPL_SMPRecovery [int],
    @lngFKPL_SPPCompensation [int],
    @lngFKPL_SPPPaid [int],
    @lngFKPL_SPPRecovery [int],
    @lngFKPL_SSPPaid [int],
    @lngFKPL_SSPRecovery [int],
    @lngFKPL_ShPPCompensation [int],
    @lngFKPL_ShPPPaid [int],
    @lngFKPL_ShPPRecovery [int],
    @lngFKPL_TotalGrossPay [int]
AS
UPDATE [dbo].[tblCompanyStandardGL]
SET lngFKBS_AEODeductions = @lngFKBS_AEODeductions,
    lngFKBS_ASPCompensation = @lngFKBS_ASPCompensation,
    lngFKBS_ASPRecovery = @lngFKBS_ASPRecovery,
    lngFKBS_EmployeePension = @lngFKBS_EmployeePension,
    lngFKBS_EmployerPension = @lngFKBS_EmployerPension,
    lngFKBS_LoanDeductions = @lngFKBS_LoanDeductions,
    lngFKBS_NetEmployeeNI = @lngFKBS_NetEmployeeNI,
    lngFKBS_NetEmployerNI = @lngFKBS_NetEmployerNI,
    lngFKBS_NetPay = @lngFKBS_NetPay,
    lngFKBS_SAPCompensation = @lngFKBS_SAPCompensation,
    lngFKBS_SAPRecovery = @lngFKBS_SAPRecovery,
    lngFKBS_SMPCompensation = @lngFKBS_SMPCompensation,
    lngFKBS_SMPRecovery = @lngFKBS_SMPRecovery,
    lngFKBS_SPPCompensation = @lngFKBS_SPPCompensation,
    lngFKBS_SPPRecovery = @lngFKBS_SPPRecovery,
    lngFKBS_SSPRecovery = @lngFKBS_SSPRecovery,
    lngFKBS_ShPPCompensation = @lngFKBS_ShPPCompensation,
    lngFKBS_ShPPRecovery = @lngFKBS_ShPPRecovery,
    lngFKBS_StudentLoan = @lngFKBS_StudentLoan,
    lngFKBS_TaxPaid = @lngFKBS_TaxPaid,
    lngFKCompany = @lngFKCompany,
    lngFKPLSalarayExchange = @lngFKPLSalarayExchange,
    lngFKPL_AEOAdminCharges = @lngFKPL_AEOAdminCharges,
    lngFKPL_ASPCompensation = @lngFKPL_ASPCompensation,
    lngFKPL_ASPPaid = @lngFKPL_ASPPaid,
    lngFKPL_ASPRecovery = @lngFKPL_ASPRecovery,
    lngFKPL_BasicPay = @lngFKPL_BasicPay,
    lngFKPL_EmployerPension = @lngFKPL_EmployerPension,
    lngFKPL_NetEmployerNI = @lngFKPL_NetEmployerNI,
    lngFKPL_SAPCompensation = @lngFKPL_SAPCompensation,
    lngFKPL_SAPPaid = @lngFKPL_SAPPaid,
    lngFKPL_SAPRecovery = @lngFKPL_SAPRecovery,
    lngFKPL_SMPCompensation = @lngFKPL_SMPCompensation,
    lngFKPL_SMPPaid = @lngFKPL_SMPPaid,
    lngFKPL_SMPRecovery = @lngFKPL_SMPRecovery,
    lngFKPL_SPPCompensation = @lngFKPL_SPPCompensation,
    lngFKPL_SPPPaid = @lngFKPL_SPPPaid,
    lngFKPL_SPPRecovery = @lngFKPL_SPPRecovery,
    lngFKPL_SSPPaid = @lngFKPL_SSPPaid,
    lngFKPL_SSPRecovery = @lngFKPL_SSPRecovery,
    lngFKPL_ShPPCompensation = @lngFKPL_ShPPCompensation,
    lngFKPL_ShPPPaid = @lngFKPL_ShPPPaid,
    lngFKPL_ShPPRecovery = @lngFKPL_ShPPRecovery,
    lngFKPL_TotalGrossPay = @lngFKPL_TotalGrossPay
WHERE lngPKCompanyStandardGL = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_AEODeductions]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_AEODeductions = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_ASPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ASPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_ASPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ASPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_EmployeePension]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_EmployeePension = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_EmployerPension]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_EmployerPension = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_LoanDeductions]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_LoanDeductions = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_NetEmployeeNI]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_NetEmployeeNI = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_NetEmployerNI]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_NetEmployerNI = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_NetPay]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_NetPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SAPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SAPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SAPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SAPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SMPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SMPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SMPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SMPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SPPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SPPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_SSPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SSPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_ShPPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ShPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_ShPPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ShPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_StudentLoan]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_StudentLoan = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByBS_TaxPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_TaxPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByCompany]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPLSalarayExchange]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPLSalarayExchange = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_AEOAdminCharges]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_AEOAdminCharges = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_ASPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ASPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_ASPPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ASPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_ASPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ASPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_BasicPay]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_BasicPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_EmployerPension]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_EmployerPension = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_NetEmployerNI]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_NetEmployerNI = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SAPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SAPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SAPPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SAPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SAPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SAPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SMPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SMPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SMPPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SMPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SMPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SMPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SPPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SPPPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SPPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SPPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SSPPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SSPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_SSPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SSPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_ShPPCompensation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ShPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_ShPPPaid]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ShPPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_ShPPRecovery]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ShPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyStandardGLByPL_TotalGrossPay]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_TotalGrossPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_AEODeductions]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_AEODeductions = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_ASPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ASPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_ASPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ASPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_EmployeePension]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_EmployeePension = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_EmployerPension]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_EmployerPension = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_LoanDeductions]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_LoanDeductions = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_NetEmployeeNI]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_NetEmployeeNI = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_NetEmployerNI]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_NetEmployerNI = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_NetPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_NetPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SAPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SAPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SAPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SAPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SMPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SMPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SMPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SMPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SPPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SPPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_SSPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_SSPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_ShPPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ShPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_ShPPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_ShPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_StudentLoan]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_StudentLoan = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByBS_TaxPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKBS_TaxPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPLSalarayExchange]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPLSalarayExchange = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_AEOAdminCharges]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_AEOAdminCharges = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_ASPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ASPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_ASPPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ASPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_ASPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ASPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_BasicPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_BasicPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_EmployerPension]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_EmployerPension = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_NetEmployerNI]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_NetEmployerNI = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SAPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SAPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SAPPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SAPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SAPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SAPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SMPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SMPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SMPPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SMPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SMPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SMPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SPPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SPPPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SPPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SPPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SSPPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SSPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_SSPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_SSPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_ShPPCompensation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ShPPCompensation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_ShPPPaid]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ShPPPaid = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_ShPPRecovery]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_ShPPRecovery = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyStandardGLByPL_TotalGrossPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyStandardGL]
WHERE lngFKPL_TotalGrossPay = @lngFK
GO
