-- tblPortalPayAEO: the portal's PayAEO rows, with the procedures of clsDALPortalPayAEO.

CREATE TABLE [dbo].[tblPortalPayAEO](
    [lngWPKPortalPayAEO] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalPay] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKEmployeeAEO] [int] NOT NULL DEFAULT 0,
    [lngFKLUAEO] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalPayAEO] PRIMARY KEY ([lngWPKPortalPayAEO])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalPayAEO]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalPayAEO,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKEmployeeAEO,
       lngFKLUAEO
FROM [dbo].[tblPortalPayAEO]
WHERE lngWPKPortalPayAEO = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalPayAEO]
AS
SELECT lngWPKPortalPayAEO,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKEmployeeAEO,
       lngFKLUAEO
FROM [dbo].[tblPortalPayAEO]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalPayAEO]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAEO]
WHERE lngWPKPortalPayAEO = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalPayAEO]
AS
DELETE FROM [dbo].[tblPortalPayAEO]
GO

CREATE PROCEDURE [dbo].[spInsertPortalPayAEO]
    @lngWFKPortalPay [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngFKPay [int],
    @lngFKEmployeeAEO [int],
    @lngFKLUAEO [int]
AS
INSERT INTO [dbo].[tblPortalPayAEO] (lngWFKPortalPay, lngWFKPortalRegistration, lngFKPay, lngFKEmployeeAEO, lngFKLUAEO)
VALUES (@lngWFKPortalPay, @lngWFKPortalRegistration, @lngFKPay, @lngFKEmployeeAEO, @lngFKLUAEO)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalPayAEO]
    @lngWPK [bigint],
    @lngWFKPortalPay [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngFKPay [int],
    @lngFKEmployeeAEO [int],
    @lngFKLUAEO [int]
AS
UPDATE [dbo].[tblPortalPayAEO]
SET lngWFKPortalPay = @lngWFKPortalPay,
    lngWFKPortalRegistration = @lngWFKPortalRegistration,
    lngFKPay = @lngFKPay,
    lngFKEmployeeAEO = @lngFKEmployeeAEO,
    lngFKLUAEO = @lngFKLUAEO
WHERE lngWPKPortalPayAEO = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalPayAEOByPay]
    @lngFK [int]
AS
SELECT lngWPKPortalPayAEO,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKEmployeeAEO,
       lngFKLUAEO
FROM [dbo].[tblPortalPayAEO]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayAEOByPortalPay]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayAEO,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKEmployeeAEO,
       lngFKLUAEO
FROM [dbo].[tblPortalPayAEO]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPayAEOByPortalRegistration]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPayAEO,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay,
       lngFKEmployeeAEO,
       lngFKLUAEO
FROM [dbo].[tblPortalPayAEO]
WHERE lngWFKPortalRegistration = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalPayAEOByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalPayAEO]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayAEOByPortalPay]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAEO]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPayAEOByPortalRegistration]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPayAEO]
WHERE lngWFKPortalRegistration = @lngWFK
GO
