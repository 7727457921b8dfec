-- tblEmployeeSPP: the employee SPP rows, with the procedures of clsDALEmployeeSPP.

CREATE TABLE [dbo].[tblEmployeeSPP](
    [lngPKEmployeeSPP] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [blnAdoption] [bit] NOT NULL DEFAULT 0,
    [dtmMatchNotified] [datetime] NOT NULL DEFAULT '19000101',
    [dtmExpectedDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmActualDate] [datetime] NOT NULL DEFAULT '19000101',
    [blnStillBirth] [bit] NOT NULL DEFAULT 0,
    [dtmNotifiedLeaveStart] [datetime] NOT NULL DEFAULT '19000101',
    [dtmSPPStop] [datetime] NOT NULL DEFAULT '19000101',
    [lngBasicAdjustment] [int] NOT NULL DEFAULT 0,
    [dblAverageWeeklyEarnings] [float] NOT NULL DEFAULT 0,
    [blnSC3Provided] [bit] NOT NULL DEFAULT 0,
    [dblLEL] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeSPP] PRIMARY KEY ([lngPKEmployeeSPP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeSPP]
    @lngPK [int]
AS
SELECT lngPKEmployeeSPP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSPP]
WHERE lngPKEmployeeSPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeSPP]
AS
SELECT lngPKEmployeeSPP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSPP]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeSPP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeSPP]
WHERE lngPKEmployeeSPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeSPP]
AS
DELETE FROM [dbo].[tblEmployeeSPP]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeSPP]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblEmployeeSPP] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeSPP]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblEmployeeSPP]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKEmployeeSPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeSPPByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeSPP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSPP]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeSPPByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeSPP]
WHERE lngFKEmployee = @lngFK
GO
