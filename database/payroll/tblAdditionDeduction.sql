-- tblAdditionDeduction: the addition deduction rows, with the procedures of clsDALAdditionDeduction.

CREATE TABLE [dbo].[tblAdditionDeduction](
    [lngPKAdditionDeduction] [int] IDENTITY(1,1) NOT NULL,
    [lngFKBillingRate] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKCustomer] [int] NOT NULL DEFAULT 0,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKGeneralLedger] [int] NOT NULL DEFAULT 0,
    [blnAddition] [bit] NOT NULL DEFAULT 0,
    [blnAttachableEarnings] [bit] NOT NULL DEFAULT 0,
    [blnBACSDeduction] [bit] NOT NULL DEFAULT 0,
    [blnCISDedn] [bit] NOT NULL DEFAULT 0,
    [blnCarryForwardDeficit] [bit] NOT NULL DEFAULT 0,
    [blnGrossUp] [bit] NOT NULL DEFAULT 0,
    [blnHoliday] [bit] NOT NULL DEFAULT 0,
    [blnHolidayCredits] [bit] NOT NULL DEFAULT 0,
    [blnHolidayPay] [bit] NOT NULL DEFAULT 0,
    [blnNIC] [bit] NOT NULL DEFAULT 0,
    [blnPension] [bit] NOT NULL DEFAULT 0,
    [blnQualifyingEarnings] [bit] NOT NULL DEFAULT 0,
    [blnReducingBalance] [bit] NOT NULL DEFAULT 0,
    [blnSalaryExchange] [bit] NOT NULL DEFAULT 0,
    [blnTax] [bit] NOT NULL DEFAULT 0,
    [blnUmbrellaExp] [bit] NOT NULL DEFAULT 0,
    [blnVar] [bit] NOT NULL DEFAULT 0,
    [dblMultiplier] [float] NOT NULL DEFAULT 0,
    [dblOptionalRate] [float] NOT NULL DEFAULT 0,
    [lngPayslipPriority] [int] NOT NULL DEFAULT 0,
    [lngWPKAdditionDeduction] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strShortDesc] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKAdditionDeduction] PRIMARY KEY ([lngPKAdditionDeduction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AdditionDeduction]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
WHERE lngPKAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAdditionDeduction]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spDelete1AdditionDeduction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
WHERE lngPKAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAdditionDeduction]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spInsertAdditionDeduction]
    @lngFKBillingRate [int],
    @lngFKCompany [int],
    @lngFKCustomer [int],
    @lngFKDepartment [int],
    @lngFKGeneralLedger [int],
    @blnAddition [bit],
    @blnAttachableEarnings [bit],
    @blnBACSDeduction [bit],
    @blnCISDedn [bit],
    @blnCarryForwardDeficit [bit],
    @blnGrossUp [bit],
    @blnHoliday [bit],
    @blnHolidayCredits [bit],
    @blnHolidayPay [bit],
    @blnNIC [bit],
    @blnPension [bit],
    @blnQualifyingEarnings [bit],
    @blnReducingBalance [bit],
    @blnSalaryExchange [bit],
    @blnTax [bit],
    @blnUmbrellaExp [bit],
    @blnVar [bit],
    @dblMultiplier [float],
    @dblOptionalRate [float],
    @lngPayslipPriority [int],
    @lngWPKAdditionDeduction [int],
    @lngenmPortalRowStatus [int],
    @strDescription [nvarchar](255),
    @strShortDesc [nvarchar](255)
AS
INSERT INTO [dbo].[tblAdditionDeduction] (lngFKBillingRate, lngFKCompany, lngFKCustomer, lngFKDepartment, lngFKGeneralLedger, blnAddition, blnAttachableEarnings, blnBACSDeduction, blnCISDedn, blnCarryForwardDeficit, blnGrossUp, blnHoliday, blnHolidayCredits, blnHolidayPay, blnNIC, blnPension, blnQualifyingEarnings, blnReducingBalance, blnSalaryExchange, blnTax, blnUmbrellaExp, blnVar, dblMultiplier, dblOptionalRate, lngPayslipPriority, lngWPKAdditionDeduction, lngenmPortalRowStatus, strDescription, strShortDesc)
VALUES (@lngFKBillingRate, @lngFKCompany, @lngFKCustomer, @lngFKDepartment, @lngFKGeneralLedger, @blnAddition, @blnAttachableEarnings, @blnBACSDeduction, @blnCISDedn, @blnCarryForwardDeficit, @blnGrossUp, @blnHoliday, @blnHolidayCredits, @blnHolidayPay, @blnNIC, @blnPension, @blnQualifyingEarnings, @blnReducingBalance, @blnSalaryExchange, @blnTax, @blnUmbrellaExp, @blnVar, @dblMultiplier, @dblOptionalRate, @lngPayslipPriority, @lngWPKAdditionDeduction, @lngenmPortalRowStatus, @strDescription, @strShortDesc)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAdditionDeduction]
    @lngPK [int],
    @lngFKBillingRate [int],
    @lngFKCompany [int],
    @lngFKCustomer [int],
    @lngFKDepartment [int],
    @lngFKGeneralLedger [int],
    @blnAddition [bit],
    @blnAttachableEarnings [bit],
    @blnBACSDeduction [bit],
    @blnCISDedn [bit],
    @blnCarryForwardDeficit [bit],
    @blnGrossUp [bit],
    @blnHoliday [bit],
    @blnHolidayCredits [bit],
    @blnHolidayPay [bit],
    @blnNIC [bit],
    @blnPension [bit],
    @blnQualifyingEarnings [bit],
    @blnReducingBalance [bit],
    @blnSalaryExchange [bit],
    @blnTax [bit],
    @blnUmbrellaExp [bit],
    @blnVar [bit],
    @dblMultiplier [float],
    @dblOptionalRate [float],
    @lngPayslipPriority [int],
    @lngWPKAdditionDeduction [int],
    @lngenmPortalRowStatus [int],
    @strDescription [nvarchar](255),
    @strShortDesc [nvarchar](255)
AS
UPDATE [dbo].[tblAdditionDeduction]
SET lngFKBillingRate = @lngFKBillingRate,
    lngFKCompany = @lngFKCompany,
    lngFKCustomer = @lngFKCustomer,
    lngFKDepartment = @lngFKDepartment,
    lngFKGeneralLedger = @lngFKGeneralLedger,
    blnAddition = @blnAddition,
    blnAttachableEarnings = @blnAttachableEarnings,
    blnBACSDeduction = @blnBACSDeduction,
    blnCISDedn = @blnCISDedn,
    blnCarryForwardDeficit = @blnCarryForwardDeficit,
    blnGrossUp = @blnGrossUp,
    blnHoliday = @blnHoliday,
    blnHolidayCredits = @blnHolidayCredits,
    blnHolidayPay = @blnHolidayPay,
    blnNIC = @blnNIC,
    blnPension = @blnPension,
    blnQualifyingEarnings = @blnQualifyingEarnings,
    blnReducingBalance = @blnReducingBalance,
    blnSalaryExchange = @blnSalaryExchange,
    blnTax = @blnTax,
    blnUmbrellaExp = @blnUmbrellaExp,
    blnVar = @blnVar,
    dblMultiplier = @dblMultiplier,
    dblOptionalRate = @dblOptionalRate,
    lngPayslipPriority = @lngPayslipPriority,
    lngWPKAdditionDeduction = @lngWPKAdditionDeduction,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    strDescription = @strDescription,
    strShortDesc = @strShortDesc
WHERE lngPKAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAdditionDeductionByBillingRate]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAdditionDeductionByCompany]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAdditionDeductionByCustomer]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAdditionDeductionByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAdditionDeductionByGeneralLedger]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblAdditionDeduction]
WHERE lngFKGeneralLedger = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAdditionDeductionByBillingRate]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAdditionDeductionByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAdditionDeductionByCustomer]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAdditionDeductionByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAdditionDeductionByGeneralLedger]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAdditionDeduction]
WHERE lngFKGeneralLedger = @lngFK
GO

-- The portal readers: the view vwPortalAdditionDeduction, written as a subquery, gives the columns of
-- dstxPortalAdditionDeduction; a row waits for upload while its lngenmPortalRowStatus is not 0.

CREATE PROCEDURE [dbo].[spxSelectPortalAdditionDeduction]
    @lngPK [int]
AS
SELECT blnAddition,
       blnAttachableEarnings,
       blnBACSDeduction,
       blnCISDedn,
       blnCarryForwardDeficit,
       blnGrossUp,
       blnHoliday,
       blnHolidayCredits,
       blnHolidayPay,
       blnNIC,
       blnPension,
       blnQualifyingEarnings,
       blnReducingBalance,
       blnSalaryExchange,
       blnTax,
       blnUmbrellaExp,
       blnVar,
       dblMultiplier,
       dblOptionalRate,
       lngFKCompany,
       lngFKDepartment,
       lngPayslipPriority,
       lngWPKAdditionDeduction,
       lngenmPortalRowStatus,
       strDescription,
       strShortDesc,
       lngPKAdditionDeduction
FROM (SELECT *
    FROM [dbo].[tblAdditionDeduction]) AS vwPortalAdditionDeduction
WHERE lngPKAdditionDeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalAdditionDeductionAll]
AS
SELECT blnAddition,
       blnAttachableEarnings,
       blnBACSDeduction,
       blnCISDedn,
       blnCarryForwardDeficit,
       blnGrossUp,
       blnHoliday,
       blnHolidayCredits,
       blnHolidayPay,
       blnNIC,
       blnPension,
       blnQualifyingEarnings,
       blnReducingBalance,
       blnSalaryExchange,
       blnTax,
       blnUmbrellaExp,
       blnVar,
       dblMultiplier,
       dblOptionalRate,
       lngFKCompany,
       lngFKDepartment,
       lngPayslipPriority,
       lngWPKAdditionDeduction,
       lngenmPortalRowStatus,
       strDescription,
       strShortDesc,
       lngPKAdditionDeduction
FROM (SELECT *
    FROM [dbo].[tblAdditionDeduction]) AS vwPortalAdditionDeduction
GO

CREATE PROCEDURE [dbo].[spxSelectPortalAdditionDeductionPendingUploadByCompany]
    @lngFKCompany [int]
AS
SELECT blnAddition,
       blnAttachableEarnings,
       blnBACSDeduction,
       blnCISDedn,
       blnCarryForwardDeficit,
       blnGrossUp,
       blnHoliday,
       blnHolidayCredits,
       blnHolidayPay,
       blnNIC,
       blnPension,
       blnQualifyingEarnings,
       blnReducingBalance,
       blnSalaryExchange,
       blnTax,
       blnUmbrellaExp,
       blnVar,
       dblMultiplier,
       dblOptionalRate,
       lngFKCompany,
       lngFKDepartment,
       lngPayslipPriority,
       lngWPKAdditionDeduction,
       lngenmPortalRowStatus,
       strDescription,
       strShortDesc,
       lngPKAdditionDeduction
FROM (SELECT *
    FROM [dbo].[tblAdditionDeduction]) AS vwPortalAdditionDeduction
WHERE lngFKCompany = @lngFKCompany AND lngenmPortalRowStatus <> 0
GO
