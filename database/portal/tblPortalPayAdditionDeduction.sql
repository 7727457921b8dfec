-- tblPortalPayAdditionDeduction: the portal's PayAdditionDeduction rows, with the procedures of clsDALPortalPayAdditionDeduction.

CREATE TABLE [dbo].[tblPortalPayAdditionDeduction](
    [lngWPKPortalPayAdditionDeduction] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalPay] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalAdditionDeduction] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalDepartment] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKAdditionDeduction] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalPayAdditionDeduction] PRIMARY KEY ([lngWPKPortalPayAdditionDeduction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalPayAdditionDeduction]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWPKPortalPayAdditionDeduction = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalPayAdditionDeduction]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalPayAdditionDeduction]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWPKPortalPayAdditionDeduction = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalPayAdditionDeduction]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
GO

CREATE PROCEDURE [dbo].[spInsertPortalPayAdditionDeduction]
    @lngWFKPortalPay [bigint],
    @lngWFKPortalAdditionDeduction [bigint],
    @lngWFKPortalDepartment [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngFKPay [int],
    @lngFKAdditionDeduction [int]
AS
INSERT INTO [dbo].[tblPortalPayAdditionDeduction] (lngWFKPortalPay, lngWFKPortalAdditionDeduction, lngWFKPortalDepartment, lngWFKPortalRegistration, lngFKPay, lngFKAdditionDeduction)
VALUES (@lngWFKPortalPay, @lngWFKPortalAdditionDeduction, @lngWFKPortalDepartment, @lngWFKPortalRegistration, @lngFKPay, @lngFKAdditionDeduction)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalPayAdditionDeduction]
    @lngWPK [bigint],
    @lngWFKPortalPay [bigint],
    @lngWFKPortalAdditionDeduction [bigint],
    @lngWFKPortalDepartment [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngFKPay [int],
    @lngFKAdditionDeduction [int]
AS
UPDATE [dbo].[tblPortalPayAdditionDeduction]
SET lngWFKPortalPay = @lngWFKPortalPay,
    lngWFKPortalAdditionDeduction = @lngWFKPortalAdditionDeduction,
    lngWFKPortalDepartment = @lngWFKPortalDepartment,
    lngWFKPortalRegistration = @lngWFKPortalRegistration,
    lngFKPay = @lngFKPay,
    lngFKAdditionDeduction = @lngFKAdditionDeduction
WHERE lngWPKPortalPayAdditionDeduction = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalPayAdditionDeductionByPay]
    @lngFK [int]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayAdditionDeductionByPortalAdditionDeduction]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalAdditionDeduction = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayAdditionDeductionByPortalDepartment]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalDepartment = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayAdditionDeductionByPortalPay]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayAdditionDeductionByPortalRegistration]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayAdditionDeduction,
       lngWFKPortalPay,
       lngWFKPortalAdditionDeduction,
       lngWFKPortalDepartment,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKAdditionDeduction
FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalRegistration = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalPayAdditionDeductionByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayAdditionDeductionByPortalAdditionDeduction]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalAdditionDeduction = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayAdditionDeductionByPortalDepartment]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalDepartment = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayAdditionDeductionByPortalPay]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayAdditionDeductionByPortalRegistration]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAdditionDeduction]
WHERE lngWFKPortalRegistration = @lngWFK
GO
