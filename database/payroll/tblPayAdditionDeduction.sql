-- tblPayAdditionDeduction: the pay addition deduction rows, with the procedures of clsDALPayAdditionDeduction.

CREATE TABLE [dbo].[tblPayAdditionDeduction](
    [lngPKPayAdditionDeduction] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAdditionDeduction] [int] NOT NULL DEFAULT 0,
    [lngFKBankAccount] [int] NOT NULL DEFAULT 0,
    [lngFKBillingRate] [int] NOT NULL DEFAULT 0,
    [lngFKCustomer] [int] NOT NULL DEFAULT 0,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKGeneralLedger] [int] NOT NULL DEFAULT 0,
    [lngFKLUPaymentMethod] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [dblAmount] [float] NOT NULL DEFAULT 0,
    [dblNumberOfHours] [float] NOT NULL DEFAULT 0,
    [blnSalaryExchange] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayAdditionDeduction] PRIMARY KEY ([lngPKPayAdditionDeduction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayAdditionDeduction]
    @lngPK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngPKPayAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayAdditionDeduction]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spDelete1PayAdditionDeduction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngPKPayAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayAdditionDeduction]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spInsertPayAdditionDeduction]
    @lngFKAdditionDeduction [int],
    @lngFKBankAccount [int],
    @lngFKBillingRate [int],
    @lngFKCustomer [int],
    @lngFKDepartment [int],
    @lngFKGeneralLedger [int],
    @lngFKLUPaymentMethod [int],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayAdditionDeduction] (lngFKAdditionDeduction, lngFKBankAccount, lngFKBillingRate, lngFKCustomer, lngFKDepartment, lngFKGeneralLedger, lngFKLUPaymentMethod, lngFKPay)
VALUES (@lngFKAdditionDeduction, @lngFKBankAccount, @lngFKBillingRate, @lngFKCustomer, @lngFKDepartment, @lngFKGeneralLedger, @lngFKLUPaymentMethod, @lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayAdditionDeduction]
    @lngPK [int],
    @lngFKAdditionDeduction [int],
    @lngFKBankAccount [int],
    @lngFKBillingRate [int],
    @lngFKCustomer [int],
    @lngFKDepartment [int],
    @lngFKGeneralLedger [int],
    @lngFKLUPaymentMethod [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayAdditionDeduction]
SET lngFKAdditionDeduction = @lngFKAdditionDeduction,
    lngFKBankAccount = @lngFKBankAccount,
    lngFKBillingRate = @lngFKBillingRate,
    lngFKCustomer = @lngFKCustomer,
    lngFKDepartment = @lngFKDepartment,
    lngFKGeneralLedger = @lngFKGeneralLedger,
    lngFKLUPaymentMethod = @lngFKLUPaymentMethod,
    lngFKPay = @lngFKPay
WHERE lngPKPayAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByAdditionDeduction]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByBankAccount]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByBillingRate]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByCustomer]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByDepartment]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByGeneralLedger]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByLUPaymentMethod]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAdditionDeductionByPay]
    @lngFK [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByAdditionDeduction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByBankAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByBillingRate]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByCustomer]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByGeneralLedger]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByLUPaymentMethod]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAdditionDeductionByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAdditionDeduction]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPayAdditionDeduction, written as a subquery, gives the columns of
-- dstxPortalPayAdditionDeduction.

CREATE PROCEDURE [dbo].[spxSelectPortalPayAdditionDeductionByPay]
    @lngFKPay [int]
AS
SELECT lngPKPayAdditionDeduction,
       lngFKAdditionDeduction,
       lngFKBankAccount,
       lngFKBillingRate,
       lngFKCustomer,
       lngFKDepartment,
       lngFKGeneralLedger,
       lngFKLUPaymentMethod,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPayAdditionDeduction]) AS vwPortalPayAdditionDeduction
WHERE lngFKPay = @lngFKPay
GO
