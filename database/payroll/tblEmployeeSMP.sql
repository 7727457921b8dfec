-- tblEmployeeSMP: the employee SMP rows, with the procedures of clsDALEmployeeSMP.

CREATE TABLE [dbo].[tblEmployeeSMP](
    [lngPKEmployeeSMP] [int] IDENTITY(1,1) NOT NULL,
    [dtmActualDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmExpectedDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmNotifiedLeaveStart] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPRIstart] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [blnStillBirth] [bit] NOT NULL DEFAULT 0,
    [dtmSMPStop] [datetime] NOT NULL DEFAULT '19000101',
    [dblMAPaid] [float] NOT NULL DEFAULT 0,
    [lngBasicAdjustment] [int] NOT NULL DEFAULT 0,
    [dblAverageWeeklyEarnings] [float] NOT NULL DEFAULT 0,
    [blnMATB1Provided] [bit] NOT NULL DEFAULT 0,
    [dblLEL] [float] NOT NULL DEFAULT 0,
    [lngLatestWeekNo] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeSMP] PRIMARY KEY ([lngPKEmployeeSMP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeSMP]
    @lngPK [int]
AS
SELECT lngPKEmployeeSMP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSMP]
WHERE lngPKEmployeeSMP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeSMP]
AS
SELECT lngPKEmployeeSMP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSMP]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeSMP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeSMP]
WHERE lngPKEmployeeSMP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeSMP]
AS
DELETE FROM [dbo].[tblEmployeeSMP]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeSMP]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblEmployeeSMP] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeSMP]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblEmployeeSMP]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKEmployeeSMP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeSMPByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeSMP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSMP]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeSMPByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeSMP]
WHERE lngFKEmployee = @lngFK
GO
