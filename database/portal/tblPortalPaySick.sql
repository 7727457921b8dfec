-- tblPortalPaySick: the portal's PaySick rows, with the procedures of clsDALPortalPaySick.

CREATE TABLE [dbo].[tblPortalPaySick](
    [lngWPKPortalPaySick] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalPay] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalPaySick] PRIMARY KEY ([lngWPKPortalPaySick])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalPaySick]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalPaySick,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay
FROM [dbo].[tblPortalPaySick]
WHERE lngWPKPortalPaySick = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalPaySick]
AS
SELECT lngWPKPortalPaySick,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay
FROM [dbo].[tblPortalPaySick]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalPaySick]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalPaySick]
WHERE lngWPKPortalPaySick = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalPaySick]
AS
DELETE FROM [dbo].[tblPortalPaySick]
GO

CREATE PROCEDURE [dbo].[spInsertPortalPaySick]
    @lngWFKPortalPay [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPortalPaySick] (lngWFKPortalPay, lngWFKPortalRegistration, lngFKPay)
VALUES (@lngWFKPortalPay, @lngWFKPortalRegistration, @lngFKPay)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalPaySick]
    @lngWPK [bigint],
    @lngWFKPortalPay [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPortalPaySick]
SET lngWFKPortalPay = @lngWFKPortalPay,
    lngWFKPortalRegistration = @lngWFKPortalRegistration,
    lngFKPay = @lngFKPay
WHERE lngWPKPortalPaySick = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalPaySickByPay]
    @lngFK [int]
AS
SELECT lngWPKPortalPaySick,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay
FROM [dbo].[tblPortalPaySick]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPaySickByPortalPay]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPaySick,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay
FROM [dbo].[tblPortalPaySick]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalPaySickByPortalRegistration]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalPaySick,
       lngWFKPortalPay,
       lngWFKPortalRegistration,
       lngFKPay
FROM [dbo].[tblPortalPaySick]
WHERE lngWFKPortalRegistration = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalPaySickByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalPaySick]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPaySickByPortalPay]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPaySick]
WHERE lngWFKPortalPay = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalPaySickByPortalRegistration]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalPaySick]
WHERE lngWFKPortalRegistration = @lngWFK
GO
