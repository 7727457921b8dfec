-- tblPortalPayPensionFund: the portal's PayPensionFund rows, with the procedures of clsDALPortalPayPensionFund.

CREATE TABLE [dbo].[tblPortalPayPensionFund](
    [lngWPKPortalPayPensionFund] [bigint] IDENTITY(1,1) NOT NULL,
    [BlnAEPension] [bit] NOT NULL DEFAULT 0,
    [blnEmployeePercentage] [bit] NOT NULL DEFAULT 0,
    [blnEmployerPaysEeNIRebate] [bit] NOT NULL DEFAULT 0,
    [blnEmployerPercentage] [bit] NOT NULL DEFAULT 0,
    [blnERNISavingIncluded] [bit] NOT NULL DEFAULT 0,
    [blnLimites] [bit] NOT NULL DEFAULT 0,
    [blnMainPension] [bit] NOT NULL DEFAULT 0,
    [blnSalaryExchange] [bit] NOT NULL DEFAULT 0,
    [dblEePensionablePay] [float] NOT NULL DEFAULT 0,
    [dblEePercent] [float] NOT NULL DEFAULT 0,
    [dblErPensionablePay] [float] NOT NULL DEFAULT 0,
    [dblErPercent] [float] NOT NULL DEFAULT 0,
    [dblMPEE] [float] NOT NULL DEFAULT 0,
    [dblMPER] [float] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalAEGroup] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalPay] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalPaymentSource] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalPensionFund] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strEmployeeSchemeRef] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalPayPensionFund] PRIMARY KEY ([lngWPKPortalPayPensionFund])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalPayPensionFund]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWPKPortalPayPensionFund = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalPayPensionFund]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalPayPensionFund]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWPKPortalPayPensionFund = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalPayPensionFund]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
GO

CREATE PROCEDURE [dbo].[spInsertPortalPayPensionFund]
    @lngWFKPortalPay [bigint],
    @lngFKPay [int],
    @lngWFKPortalPensionFund [bigint],
    @strEmployeeSchemeRef [nvarchar](255),
    @dblMPEE [float],
    @dblMPER [float],
    @blnMainPension [bit],
    @blnEmployeePercentage [bit],
    @blnEmployerPercentage [bit],
    @dblEePercent [float],
    @dblErPercent [float],
    @blnLimites [bit],
    @blnEmployerPaysEeNIRebate [bit],
    @dblEePensionablePay [float],
    @dblErPensionablePay [float],
    @BlnAEPension [bit],
    @lngWFKPortalPaymentSource [bigint],
    @blnSalaryExchange [bit],
    @lngWFKPortalAEGroup [bigint],
    @blnERNISavingIncluded [bit],
    @lngWFKPortalRegistration [bigint]
AS
INSERT INTO [dbo].[tblPortalPayPensionFund] (lngWFKPortalPay, lngFKPay, lngWFKPortalPensionFund, strEmployeeSchemeRef, dblMPEE, dblMPER, blnMainPension, blnEmployeePercentage, blnEmployerPercentage, dblEePercent, dblErPercent, blnLimites, blnEmployerPaysEeNIRebate, dblEePensionablePay, dblErPensionablePay, BlnAEPension, lngWFKPortalPaymentSource, blnSalaryExchange, lngWFKPortalAEGroup, blnERNISavingIncluded, lngWFKPortalRegistration)
VALUES (@lngWFKPortalPay, @lngFKPay, @lngWFKPortalPensionFund, @strEmployeeSchemeRef, @dblMPEE, @dblMPER, @blnMainPension, @blnEmployeePercentage, @blnEmployerPercentage, @dblEePercent, @dblErPercent, @blnLimites, @blnEmployerPaysEeNIRebate, @dblEePensionablePay, @dblErPensionablePay, @BlnAEPension, @lngWFKPortalPaymentSource, @blnSalaryExchange, @lngWFKPortalAEGroup, @blnERNISavingIncluded, @lngWFKPortalRegistration)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalPayPensionFund]
    @lngWPK [bigint],
    @lngWFKPortalPay [bigint],
    @lngFKPay [int],
    @lngWFKPortalPensionFund [bigint],
    @strEmployeeSchemeRef [nvarchar](255),
    @dblMPEE [float],
    @dblMPER [float],
    @blnMainPension [bit],
    @blnEmployeePercentage [bit],
    @blnEmployerPercentage [bit],
    @dblEePercent [float],
    @dblErPercent [float],
    @blnLimites [bit],
    @blnEmployerPaysEeNIRebate [bit],
    @dblEePensionablePay [float],
    @dblErPensionablePay [float],
    @BlnAEPension [bit],
    @lngWFKPortalPaymentSource [bigint],
    @blnSalaryExchange [bit],
    @lngWFKPortalAEGroup [bigint],
    @blnERNISavingIncluded [bit],
    @lngWFKPortalRegistration [bigint]
AS
UPDATE [dbo].[tblPortalPayPensionFund]
SET lngWFKPortalPay = @lngWFKPortalPay,
    lngFKPay = @lngFKPay,
    lngWFKPortalPensionFund = @lngWFKPortalPensionFund,
    strEmployeeSchemeRef = @strEmployeeSchemeRef,
    dblMPEE = @dblMPEE,
    dblMPER = @dblMPER,
    blnMainPension = @blnMainPension,
    blnEmployeePercentage = @blnEmployeePercentage,
    blnEmployerPercentage = @blnEmployerPercentage,
    dblEePercent = @dblEePercent,
    dblErPercent = @dblErPercent,
    blnLimites = @blnLimites,
    blnEmployerPaysEeNIRebate = @blnEmployerPaysEeNIRebate,
    dblEePensionablePay = @dblEePensionablePay,
    dblErPensionablePay = @dblErPensionablePay,
    BlnAEPension = @BlnAEPension,
    lngWFKPortalPaymentSource = @lngWFKPortalPaymentSource,
    blnSalaryExchange = @blnSalaryExchange,
    lngWFKPortalAEGroup = @lngWFKPortalAEGroup,
    blnERNISavingIncluded = @blnERNISavingIncluded,
    lngWFKPortalRegistration = @lngWFKPortalRegistration
WHERE lngWPKPortalPayPensionFund = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalPayPensionFundByPay]
    @lngFK [int]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayPensionFundByPortalAEGroup]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalAEGroup = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayPensionFundByPortalPay]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayPensionFundByPortalPaymentSource]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalPaymentSource = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayPensionFundByPortalPensionFund]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalPensionFund = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayPensionFundByPortalRegistration]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayPensionFund,
       BlnAEPension,
       blnEmployeePercentage,
       blnEmployerPaysEeNIRebate,
       blnEmployerPercentage,
       blnERNISavingIncluded,
       blnLimites,
       blnMainPension,
       blnSalaryExchange,
       dblEePensionablePay,
       dblEePercent,
       dblErPensionablePay,
       dblErPercent,
       dblMPEE,
       dblMPER,
       lngFKPay,
       lngWFKPortalAEGroup,
       lngWFKPortalPay,
       lngWFKPortalPaymentSource,
       lngWFKPortalPensionFund,
       lngWFKPortalRegistration,
       strEmployeeSchemeRef
FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalRegistration = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalPayPensionFundByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayPensionFundByPortalAEGroup]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalAEGroup = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayPensionFundByPortalPay]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayPensionFundByPortalPaymentSource]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalPaymentSource = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayPensionFundByPortalPensionFund]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalPensionFund = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayPensionFundByPortalRegistration]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayPensionFund]
WHERE lngWFKPortalRegistration = @lngWFK
GO
