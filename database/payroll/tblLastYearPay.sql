-- tblLastYearPay: the last year pay rows, with the procedures of clsDALLastYearPay.

CREATE TABLE [dbo].[tblLastYearPay](
    [lngPKLastYearPay] [int] IDENTITY(1,1) NOT NULL,
    [dblAverageHours] [float] NOT NULL DEFAULT 0,
    [dblAverageWeeklyEarnings] [float] NOT NULL DEFAULT 0,
    [dtmEndPIWDate] [datetime] NOT NULL DEFAULT '19000101',
    [dblGrossPay] [float] NOT NULL DEFAULT 0,
    [lngLastYearsFKCompany] [int] NOT NULL DEFAULT 0,
    [lngLastYearsFKEmployee] [int] NOT NULL DEFAULT 0,
    [dblOptOutAVCContributions] [float] NOT NULL DEFAULT 0,
    [dblOptOutEeContributions] [float] NOT NULL DEFAULT 0,
    [dblOptOutEeSalSac] [float] NOT NULL DEFAULT 0,
    [dblOptOutErContribs] [float] NOT NULL DEFAULT 0,
    [dblOptOutErNICReinvestment] [float] NOT NULL DEFAULT 0,
    [dblOptOutErNICSaving] [float] NOT NULL DEFAULT 0,
    [dblOptOutGovContributions] [float] NOT NULL DEFAULT 0,
    [dblOptOutSalSacAVC] [float] NOT NULL DEFAULT 0,
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [dblQualifyingEarnings] [float] NOT NULL DEFAULT 0,
    [blnSSPNotDue] [bit] NOT NULL DEFAULT 0,
    [strSSPNotDueReason] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmStartPIWDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngTaxWM] [int] NOT NULL DEFAULT 0,
    [dblTotalNumberOfWeeks] [float] NOT NULL DEFAULT 0,
    [lngWaitingDays] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLastYearPay] PRIMARY KEY ([lngPKLastYearPay])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LastYearPay]
    @lngPK [int]
AS
SELECT lngPKLastYearPay,
       lngFKEmployee,
       lngFKLUPayFrequency
FROM [dbo].[tblLastYearPay]
WHERE lngPKLastYearPay = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLastYearPay]
AS
SELECT lngPKLastYearPay,
       lngFKEmployee,
       lngFKLUPayFrequency
FROM [dbo].[tblLastYearPay]
GO

CREATE PROCEDURE [dbo].[spDelete1LastYearPay]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLastYearPay]
WHERE lngPKLastYearPay = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLastYearPay]
AS
DELETE FROM [dbo].[tblLastYearPay]
GO

CREATE PROCEDURE [dbo].[spInsertLastYearPay]
    @lngFKEmployee [int],
    @lngFKLUPayFrequency [int]
AS
INSERT INTO [dbo].[tblLastYearPay] (lngFKEmployee, lngFKLUPayFrequency)
VALUES (@lngFKEmployee, @lngFKLUPayFrequency)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLastYearPay]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKLUPayFrequency [int]
AS
UPDATE [dbo].[tblLastYearPay]
SET lngFKEmployee = @lngFKEmployee,
    lngFKLUPayFrequency = @lngFKLUPayFrequency
WHERE lngPKLastYearPay = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForLastYearPayByEmployee]
    @lngFK [int]
AS
SELECT lngPKLastYearPay,
       lngFKEmployee,
       lngFKLUPayFrequency
FROM [dbo].[tblLastYearPay]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForLastYearPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT lngPKLastYearPay,
       lngFKEmployee,
       lngFKLUPayFrequency
FROM [dbo].[tblLastYearPay]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForLastYearPayByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblLastYearPay]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForLastYearPayByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblLastYearPay]
WHERE lngFKLUPayFrequency = @lngFK
GO
