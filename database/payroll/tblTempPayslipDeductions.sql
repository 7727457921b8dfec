-- tblTempPayslipDeductions: the temp payslip deductions rows, with the procedures of clsDALTempPayslipDeductions.

CREATE TABLE [dbo].[tblTempPayslipDeductions](
    [lngPKTempPayslipDeductions] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempPayslipDeductions] PRIMARY KEY ([lngPKTempPayslipDeductions])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempPayslipDeductions]
    @lngPK [int]
AS
SELECT lngPKTempPayslipDeductions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipDeductions]
WHERE lngPKTempPayslipDeductions = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempPayslipDeductions]
AS
SELECT lngPKTempPayslipDeductions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipDeductions]
GO

CREATE PROCEDURE [dbo].[spDelete1TempPayslipDeductions]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempPayslipDeductions]
WHERE lngPKTempPayslipDeductions = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempPayslipDeductions]
AS
DELETE FROM [dbo].[tblTempPayslipDeductions]
GO

CREATE PROCEDURE [dbo].[spInsertTempPayslipDeductions]
    @lngFKEmployee [int],
    @lngFKPay [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblTempPayslipDeductions] (lngFKEmployee, lngFKPay, lngFKUser)
VALUES (@lngFKEmployee, @lngFKPay, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempPayslipDeductions]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKPay [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblTempPayslipDeductions]
SET lngFKEmployee = @lngFKEmployee,
    lngFKPay = @lngFKPay,
    lngFKUser = @lngFKUser
WHERE lngPKTempPayslipDeductions = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipDeductionsByEmployee]
    @lngFK [int]
AS
SELECT lngPKTempPayslipDeductions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipDeductions]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipDeductionsByPay]
    @lngFK [int]
AS
SELECT lngPKTempPayslipDeductions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipDeductions]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipDeductionsByUser]
    @lngFK [int]
AS
SELECT lngPKTempPayslipDeductions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipDeductions]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipDeductionsByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipDeductions]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipDeductionsByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipDeductions]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipDeductionsByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipDeductions]
WHERE lngFKUser = @lngFK
GO
