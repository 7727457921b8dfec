-- tblEmployeeSharedPL: an employee's periods of shared parental leave, with the procedures of clsDALEmployeeSharedPL.

CREATE TABLE [dbo].[tblEmployeeSharedPL](
    [lngPKEmployeeSharedPL] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKPartnerDetails] [int] NOT NULL DEFAULT 0,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    [dtmLeaveStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmLeaveStopDate] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKEmployeeSharedPL] PRIMARY KEY ([lngPKEmployeeSharedPL])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeSharedPL]
    @lngPK [int]
AS
SELECT lngPKEmployeeSharedPL,
       lngFKEmployee,
       lngFKPartnerDetails,
       lngFKRTILog,
       dtmLeaveStartDate,
       dtmLeaveStopDate
FROM [dbo].[tblEmployeeSharedPL]
WHERE lngPKEmployeeSharedPL = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeSharedPL]
AS
SELECT lngPKEmployeeSharedPL,
       lngFKEmployee,
       lngFKPartnerDetails,
       lngFKRTILog,
       dtmLeaveStartDate,
       dtmLeaveStopDate
FROM [dbo].[tblEmployeeSharedPL]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeSharedPL]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeSharedPL]
WHERE lngPKEmployeeSharedPL = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeSharedPL]
AS
DELETE FROM [dbo].[tblEmployeeSharedPL]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeSharedPL]
    @lngFKEmployee [int],
    @lngFKPartnerDetails [int],
    @lngFKRTILog [int],
    @dtmLeaveStartDate [datetime],
    @dtmLeaveStopDate [datetime]
AS
INSERT INTO [dbo].[tblEmployeeSharedPL] (lngFKEmployee, lngFKPartnerDetails, lngFKRTILog, dtmLeaveStartDate, dtmLeaveStopDate)
VALUES (@lngFKEmployee, @lngFKPartnerDetails, @lngFKRTILog, @dtmLeaveStartDate, @dtmLeaveStopDate)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeSharedPL]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKPartnerDetails [int],
    @lngFKRTILog [int],
    @dtmLeaveStartDate [datetime],
    @dtmLeaveStopDate [datetime]
AS
UPDATE [dbo].[tblEmployeeSharedPL]
SET lngFKEmployee = @lngFKEmployee,
    lngFKPartnerDetails = @lngFKPartnerDetails,
    lngFKRTILog = @lngFKRTILog,
    dtmLeaveStartDate = @dtmLeaveStartDate,
    dtmLeaveStopDate = @dtmLeaveStopDate
WHERE lngPKEmployeeSharedPL = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeSharedPLByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeSharedPL,
       lngFKEmployee,
       lngFKPartnerDetails,
       lngFKRTILog,
       dtmLeaveStartDate,
       dtmLeaveStopDate
FROM [dbo].[tblEmployeeSharedPL]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeSharedPLByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeSharedPL]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeSharedPLByPartnerDetails]
    @lngFK [int]
AS
SELECT lngPKEmployeeSharedPL,
       lngFKEmployee,
       lngFKPartnerDetails,
       lngFKRTILog,
       dtmLeaveStartDate,
       dtmLeaveStopDate
FROM [dbo].[tblEmployeeSharedPL]
WHERE lngFKPartnerDetails = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeSharedPLByPartnerDetails]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeSharedPL]
WHERE lngFKPartnerDetails = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeSharedPLByRTILog]
    @lngFK [int]
AS
SELECT lngPKEmployeeSharedPL,
       lngFKEmployee,
       lngFKPartnerDetails,
       lngFKRTILog,
       dtmLeaveStartDate,
       dtmLeaveStopDate
FROM [dbo].[tblEmployeeSharedPL]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeSharedPLByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeSharedPL]
WHERE lngFKRTILog = @lngFK
GO
