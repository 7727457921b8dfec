-- tblPortalReport: the portal's Report rows, with the procedures of clsDALPortalReport.

CREATE TABLE [dbo].[tblPortalReport](
    [lngWPKPortalReport] [bigint] IDENTITY(1,1) NOT NULL,
    [bytReport] [varbinary](max) NULL,
    [lngEndTaxWM] [int] NOT NULL DEFAULT 0,
    [lngenmPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngenmReportType] [int] NOT NULL DEFAULT 0,
    [lngReportID] [int] NOT NULL DEFAULT 0,
    [lngStartTaxWM] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalCompany] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalDepartment] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalDivision] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalEmployee] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalLocation] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalReport] PRIMARY KEY ([lngWPKPortalReport])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalReport]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalReport,
       bytReport,
       lngEndTaxWM,
       lngenmPayFrequency,
       lngenmReportType,
       lngReportID,
       lngStartTaxWM,
       lngWFKPortalCompany,
       lngWFKPortalDepartment,
       lngWFKPortalDivision,
       lngWFKPortalEmployee,
       lngWFKPortalLocation,
       lngWFKPortalRegistration
FROM [dbo].[tblPortalReport]
WHERE lngWPKPortalReport = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalReport]
AS
SELECT lngWPKPortalReport,
       bytReport,
       lngEndTaxWM,
       lngenmPayFrequency,
       lngenmReportType,
       lngReportID,
       lngStartTaxWM,
       lngWFKPortalCompany,
       lngWFKPortalDepartment,
       lngWFKPortalDivision,
       lngWFKPortalEmployee,
       lngWFKPortalLocation,
       lngWFKPortalRegistration
FROM [dbo].[tblPortalReport]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalReport]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalReport]
WHERE lngWPKPortalReport = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalReport]
AS
DELETE FROM [dbo].[tblPortalReport]
GO

CREATE PROCEDURE [dbo].[spInsertPortalReport]
    @lngWFKPortalCompany [bigint],
    @lngWFKPortalEmployee [bigint],
    @lngenmPayFrequency [int],
    @lngStartTaxWM [int],
    @lngEndTaxWM [int],
    @lngenmReportType [int],
    @lngReportID [int],
    @bytReport [varbinary](max),
    @lngWFKPortalDivision [bigint],
    @lngWFKPortalDepartment [bigint],
    @lngWFKPortalLocation [bigint],
    @lngWFKPortalRegistration [bigint]
AS
INSERT INTO [dbo].[tblPortalReport] (lngWFKPortalCompany, lngWFKPortalEmployee, lngenmPayFrequency, lngStartTaxWM, lngEndTaxWM, lngenmReportType, lngReportID, bytReport, lngWFKPortalDivision, lngWFKPortalDepartment, lngWFKPortalLocation, lngWFKPortalRegistration)
VALUES (@lngWFKPortalCompany, @lngWFKPortalEmployee, @lngenmPayFrequency, @lngStartTaxWM, @lngEndTaxWM, @lngenmReportType, @lngReportID, @bytReport, @lngWFKPortalDivision, @lngWFKPortalDepartment, @lngWFKPortalLocation, @lngWFKPortalRegistration)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalReport]
    @lngWPK [bigint],
    @lngWFKPortalCompany [bigint],
    @lngWFKPortalEmployee [bigint],
    @lngenmPayFrequency [int],
    @lngStartTaxWM [int],
    @lngEndTaxWM [int],
    @lngenmReportType [int],
    @lngReportID [int],
    @bytReport [varbinary](max),
    @lngWFKPortalDivision [bigint],
    @lngWFKPortalDepartment [bigint],
    @lngWFKPortalLocation [bigint],
    @lngWFKPortalRegistration [bigint]
AS
UPDATE [dbo].[tblPortalReport]
SET lngWFKPortalCompany = @lngWFKPortalCompany,
    lngWFKPortalEmployee = @lngWFKPortalEmployee,
    lngenmPayFrequency = @lngenmPayFrequency,
    lngStartTaxWM = @lngStartTaxWM,
    lngEndTaxWM = @lngEndTaxWM,
    lngenmReportType = @lngenmReportType,
    lngReportID = @lngReportID,
    bytReport = @bytReport,
    lngWFKPortalDivision = @lngWFKPortalDivision,
    lngWFKPortalDepartment = @lngWFKPortalDepartment,
    lngWFKPortalLocation = @lngWFKPortalLocation,
    lngWFKPortalRegistration = @lngWFKPortalRegistration
WHERE lngWPKPortalReport = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPortalReportByPortalCompany]
    @lngFK [int]
AS
SELECT lngWPKPortalReport,
       bytReport,
       lngEndTaxWM,
       lngenmPayFrequency,
       lngenmReportType,
       lngReportID,
       lngStartTaxWM,
       lngWFKPortalCompany,
       lngWFKPortalDepartment,
       lngWFKPortalDivision,
       lngWFKPortalEmployee,
       lngWFKPortalLocation,
       lngWFKPortalRegistration
FROM [dbo].[tblPortalReport]
WHERE lngWFKPortalCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKEmployeeForPortalReportByPortalCompany]
    @lngFK [int]
AS
SELECT lngWPKPortalReport,
       bytReport,
       lngEndTaxWM,
       lngenmPayFrequency,
       lngenmReportType,
       lngReportID,
       lngStartTaxWM,
       lngWFKPortalCompany,
       lngWFKPortalDepartment,
       lngWFKPortalDivision,
       lngWFKPortalEmployee,
       lngWFKPortalLocation,
       lngWFKPortalRegistration
FROM [dbo].[tblPortalReport]
WHERE lngWFKPortalEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalReportByPortalCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalReport]
WHERE lngWFKPortalCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPortalReportByPortalEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPortalReport]
WHERE lngWFKPortalEmployee = @lngFK
GO
