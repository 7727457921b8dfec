-- tblEmployeeHoliday: the holidays an employee takes, with the procedures of clsDALEmployeeHoliday.

CREATE TABLE [dbo].[tblEmployeeHoliday](
    [lngPKEmployeeHoliday] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngenmAbsenceType] [int] NOT NULL DEFAULT 0,
    [dtmStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dblHolidayTaken] [float] NOT NULL DEFAULT 0,
    [dblHolidayHoursTaken] [float] NOT NULL DEFAULT 0,
    [dblHolidayPayCreditsTaken] [float] NOT NULL DEFAULT 0,
    [dblActualHolidayPayCreditsTaken] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeHoliday] PRIMARY KEY ([lngPKEmployeeHoliday])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeHoliday]
    @lngPK [int]
AS
SELECT lngPKEmployeeHoliday,
       lngFKEmployee,
       lngenmAbsenceType,
       dtmStartDate,
       dtmEndDate,
       dblHolidayTaken,
       dblHolidayHoursTaken,
       dblHolidayPayCreditsTaken,
       dblActualHolidayPayCreditsTaken
FROM [dbo].[tblEmployeeHoliday]
WHERE lngPKEmployeeHoliday = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeHoliday]
AS
SELECT lngPKEmployeeHoliday,
       lngFKEmployee,
       lngenmAbsenceType,
       dtmStartDate,
       dtmEndDate,
       dblHolidayTaken,
       dblHolidayHoursTaken,
       dblHolidayPayCreditsTaken,
       dblActualHolidayPayCreditsTaken
FROM [dbo].[tblEmployeeHoliday]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeHoliday]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeHoliday]
WHERE lngPKEmployeeHoliday = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeHoliday]
AS
DELETE FROM [dbo].[tblEmployeeHoliday]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeHoliday]
    @lngFKEmployee [int],
    @lngenmAbsenceType [int],
    @dtmStartDate [datetime],
    @dtmEndDate [datetime],
    @dblHolidayTaken [float],
    @dblHolidayHoursTaken [float],
    @dblHolidayPayCreditsTaken [float],
    @dblActualHolidayPayCreditsTaken [float]
AS
INSERT INTO [dbo].[tblEmployeeHoliday] (lngFKEmployee, lngenmAbsenceType, dtmStartDate, dtmEndDate, dblHolidayTaken, dblHolidayHoursTaken, dblHolidayPayCreditsTaken, dblActualHolidayPayCreditsTaken)
VALUES (@lngFKEmployee, @lngenmAbsenceType, @dtmStartDate, @dtmEndDate, @dblHolidayTaken, @dblHolidayHoursTaken, @dblHolidayPayCreditsTaken, @dblActualHolidayPayCreditsTaken)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeHoliday]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngenmAbsenceType [int],
    @dtmStartDate [datetime],
    @dtmEndDate [datetime],
    @dblHolidayTaken [float],
    @dblHolidayHoursTaken [float],
    @dblHolidayPayCreditsTaken [float],
    @dblActualHolidayPayCreditsTaken [float]
AS
UPDATE [dbo].[tblEmployeeHoliday]
SET lngFKEmployee = @lngFKEmployee,
    lngenmAbsenceType = @lngenmAbsenceType,
    dtmStartDate = @dtmStartDate,
    dtmEndDate = @dtmEndDate,
    dblHolidayTaken = @dblHolidayTaken,
    dblHolidayHoursTaken = @dblHolidayHoursTaken,
    dblHolidayPayCreditsTaken = @dblHolidayPayCreditsTaken,
    dblActualHolidayPayCreditsTaken = @dblActualHolidayPayCreditsTaken
WHERE lngPKEmployeeHoliday = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeHolidayByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeHoliday,
       lngFKEmployee,
       lngenmAbsenceType,
       dtmStartDate,
       dtmEndDate,
       dblHolidayTaken,
       dblHolidayHoursTaken,
       dblHolidayPayCreditsTaken,
       dblActualHolidayPayCreditsTaken
FROM [dbo].[tblEmployeeHoliday]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeHolidayByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeHoliday]
WHERE lngFKEmployee = @lngFK
GO
