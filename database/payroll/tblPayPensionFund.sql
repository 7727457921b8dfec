-- tblPayPensionFund: the pay pension fund rows, with the procedures of clsDALPayPensionFund.

CREATE TABLE [dbo].[tblPayPensionFund](
    [lngPKPayPensionFund] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAEGroup] [int] NOT NULL DEFAULT 0,
    [lngFKLUPensionSchemeType] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKPaymentSource] [int] NOT NULL DEFAULT 0,
    [lngFKPensionFund] [int] NOT NULL DEFAULT 0,
    [blnSubmittedThroughAPI] [bit] NOT NULL DEFAULT 0,
    [dblEEContribution] [float] NOT NULL DEFAULT 0,
    [dblERContribution] [float] NOT NULL DEFAULT 0,
    [blnAEPension] [bit] NOT NULL DEFAULT 0,
    [dblEmpAVCValue] [float] NOT NULL DEFAULT 0,
    [dblGovPenContribution] [float] NOT NULL DEFAULT 0,
    [dblMPEE] [float] NOT NULL DEFAULT 0,
    [dblMPER] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayPensionFund] PRIMARY KEY ([lngPKPayPensionFund])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayPensionFund]
    @lngPK [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
WHERE lngPKPayPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayPensionFund]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
GO

CREATE PROCEDURE [dbo].[spDelete1PayPensionFund]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayPensionFund]
WHERE lngPKPayPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayPensionFund]
AS
DELETE FROM [dbo].[tblPayPensionFund]
GO

CREATE PROCEDURE [dbo].[spInsertPayPensionFund]
    @lngFKAEGroup [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKPay [int],
    @lngFKPaymentSource [int],
    @lngFKPensionFund [int],
    @blnSubmittedThroughAPI [bit],
    @dblEEContribution [float],
    @dblERContribution [float]
AS
INSERT INTO [dbo].[tblPayPensionFund] (lngFKAEGroup, lngFKLUPensionSchemeType, lngFKPay, lngFKPaymentSource, lngFKPensionFund, blnSubmittedThroughAPI, dblEEContribution, dblERContribution)
VALUES (@lngFKAEGroup, @lngFKLUPensionSchemeType, @lngFKPay, @lngFKPaymentSource, @lngFKPensionFund, @blnSubmittedThroughAPI, @dblEEContribution, @dblERContribution)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayPensionFund]
    @lngPK [int],
    @lngFKAEGroup [int],
    @lngFKLUPensionSchemeType [int],
    @lngFKPay [int],
    @lngFKPaymentSource [int],
    @lngFKPensionFund [int],
    @blnSubmittedThroughAPI [bit],
    @dblEEContribution [float],
    @dblERContribution [float]
AS
UPDATE [dbo].[tblPayPensionFund]
SET lngFKAEGroup = @lngFKAEGroup,
    lngFKLUPensionSchemeType = @lngFKLUPensionSchemeType,
    lngFKPay = @lngFKPay,
    lngFKPaymentSource = @lngFKPaymentSource,
    lngFKPensionFund = @lngFKPensionFund,
    blnSubmittedThroughAPI = @blnSubmittedThroughAPI,
    dblEEContribution = @dblEEContribution,
    dblERContribution = @dblERContribution
WHERE lngPKPayPensionFund = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayPensionFundByAEGroup]
    @lngFK [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayPensionFundByLUPensionSchemeType]
    @lngFK [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayPensionFundByPay]
    @lngFK [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayPensionFundByPaymentSource]
    @lngFK [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayPensionFundByPensionFund]
    @lngFK [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM [dbo].[tblPayPensionFund]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayPensionFundByAEGroup]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayPensionFund]
WHERE lngFKAEGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayPensionFundByLUPensionSchemeType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayPensionFund]
WHERE lngFKLUPensionSchemeType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayPensionFundByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayPensionFund]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayPensionFundByPaymentSource]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayPensionFund]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayPensionFundByPensionFund]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayPensionFund]
WHERE lngFKPensionFund = @lngFK
GO

CREATE PROCEDURE [dbo].[spxUpdatePensionSyncPayPeriodContributionsSuccess]
    @lngFKCompany [int],
    @lngFKPensionFund [int],
    @lngFKLUPayFrequency [int],
    @lngPayWM [int]
AS
UPDATE [dbo].[tblPayPensionFund]
SET blnSubmittedThroughAPI = 1
WHERE (@lngFKPensionFund = 0 OR lngFKPensionFund = @lngFKPensionFund)
    AND lngFKPay IN (SELECT p.lngPKPay FROM [dbo].[tblPay] p INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
        WHERE (@lngFKCompany = 0 OR e.lngFKCompany = @lngFKCompany)
        AND (@lngFKLUPayFrequency = 0 OR p.lngFKLUPayFrequency = @lngFKLUPayFrequency) AND (@lngPayWM = 0 OR p.lngPayWM = @lngPayWM))
GO

-- The portal reader: the view vwPortalPayPensionFund, written as a subquery, gives the columns of
-- dstxPortalPayPensionFund.

CREATE PROCEDURE [dbo].[spxSelectPortalPayPensionFundByPay]
    @lngFKPay [int]
AS
SELECT lngPKPayPensionFund,
       lngFKAEGroup,
       lngFKLUPensionSchemeType,
       lngFKPay,
       lngFKPaymentSource,
       lngFKPensionFund,
       blnSubmittedThroughAPI,
       dblEEContribution,
       dblERContribution
FROM (SELECT *
    FROM [dbo].[tblPayPensionFund]) AS vwPortalPayPensionFund
WHERE lngFKPay = @lngFKPay
GO
