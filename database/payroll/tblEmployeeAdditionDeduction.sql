-- tblEmployeeAdditionDeduction: the employee addition deduction rows, with the procedures of clsDALEmployeeAdditionDeduction.

CREATE TABLE [dbo].[tblEmployeeAdditionDeduction](
    [lngPKEmployeeAdditionDeduction] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAdditionDeduction] [int] NOT NULL DEFAULT 0,
    [lngFKBankAccount] [int] NOT NULL DEFAULT 0,
    [lngFKBillingRate] [int] NOT NULL DEFAULT 0,
    [lngFKCustomer] [int] NOT NULL DEFAULT 0,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKGeneralLedger] [int] NOT NULL DEFAULT 0,
    [lngFKLUPaymentMethod] [int] NOT NULL DEFAULT 0,
    [dblBFLoanAmount] [float] NOT NULL DEFAULT 0,
    [dblBFLoanDeduction] [float] NOT NULL DEFAULT 0,
    [dblLoanAmount] [float] NOT NULL DEFAULT 0,
    [dblLoanDeduction] [float] NOT NULL DEFAULT 0,
    [dblValue] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeAdditionDeduction] PRIMARY KEY ([lngPKEmployeeAdditionDeduction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeAdditionDeduction]
    @lngPK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngPKEmployeeAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeAdditionDeduction]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeAdditionDeduction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngPKEmployeeAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeAdditionDeduction]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeAdditionDeduction]
    @lngFKAdditionDeduction [int],
    @lngFKBankAccount [int],
    @lngFKBillingRate [int],
    @lngFKCustomer [int],
    @lngFKDepartment [int],
    @lngFKEmployee [int],
    @lngFKGeneralLedger [int],
    @lngFKLUPaymentMethod [int]
AS
INSERT INTO [dbo].[tblEmployeeAdditionDeduction] (lngFKAdditionDeduction, lngFKBankAccount, lngFKBillingRate, lngFKCustomer, lngFKDepartment, lngFKEmployee, lngFKGeneralLedger, lngFKLUPaymentMethod)
VALUES (@lngFKAdditionDeduction, @lngFKBankAccount, @lngFKBillingRate, @lngFKCustomer, @lngFKDepartment, @lngFKEmployee, @lngFKGeneralLedger, @lngFKLUPaymentMethod)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeAdditionDeduction]
    @lngPK [int],
    @lngFKAdditionDeduction [int],
    @lngFKBankAccount [int],
    @lngFKBillingRate [int],
    @lngFKCustomer [int],
    @lngFKDepartment [int],
    @lngFKEmployee [int],
    @lngFKGeneralLedger [int],
    @lngFKLUPaymentMethod [int]
AS
UPDATE [dbo].[tblEmployeeAdditionDeduction]
SET lngFKAdditionDeduction = @lngFKAdditionDeduction,
    lngFKBankAccount = @lngFKBankAccount,
    lngFKBillingRate = @lngFKBillingRate,
    lngFKCustomer = @lngFKCustomer,
    lngFKDepartment = @lngFKDepartment,
    lngFKEmployee = @lngFKEmployee,
    lngFKGeneralLedger = @lngFKGeneralLedger,
    lngFKLUPaymentMethod = @lngFKLUPaymentMethod
WHERE lngPKEmployeeAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByAdditionDeduction]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByBankAccount]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByBillingRate]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByCustomer]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByDepartment]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByGeneralLedger]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAdditionDeductionByLUPaymentMethod]
    @lngFK [int]
AS
SELECT lngPKEmployeeAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKEmployee,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod
FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByAdditionDeduction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByBankAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByBillingRate]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByCustomer]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByGeneralLedger]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAdditionDeductionByLUPaymentMethod]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAdditionDeduction]
WHERE lngFKLUPaymentMethod = @lngFK
GO
