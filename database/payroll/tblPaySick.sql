-- tblPaySick: the pay sick rows, with the procedures of clsDALPaySick.

CREATE TABLE [dbo].[tblPaySick](
    [lngPKPaySick] [int] IDENTITY(1,1) NOT NULL,
    [dblAverageWeeklyEarnings] [float] NOT NULL DEFAULT 0,
    [dtmEndPIW] [datetime] NOT NULL DEFAULT '19000101',
    [lngQualifyingDays] [int] NOT NULL DEFAULT 0,
    [dtmSickEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dblSickHours] [float] NOT NULL DEFAULT 0,
    [dtmSickStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dblSSPDue] [float] NOT NULL DEFAULT 0,
    [blnSSPNotDue] [bit] NOT NULL DEFAULT 0,
    [strSSPNotDueReason] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmStartPIW] [datetime] NOT NULL DEFAULT '19000101',
    [lngTotalNumberOfWeeks] [int] NOT NULL DEFAULT 0,
    [lngTotalWaitingDays] [int] NOT NULL DEFAULT 0,
    [lngWaitingDays] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPaySick] PRIMARY KEY ([lngPKPaySick])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PaySick]
    @lngPK [int]
AS
SELECT lngPKPaySick,
       lngFKPay
FROM [dbo].[tblPaySick]
WHERE lngPKPaySick = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPaySick]
AS
SELECT lngPKPaySick,
       lngFKPay
FROM [dbo].[tblPaySick]
GO

CREATE PROCEDURE [dbo].[spDelete1PaySick]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPaySick]
WHERE lngPKPaySick = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPaySick]
AS
DELETE FROM [dbo].[tblPaySick]
GO

CREATE PROCEDURE [dbo].[spInsertPaySick]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPaySick] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePaySick]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPaySick]
SET lngFKPay = @lngFKPay
WHERE lngPKPaySick = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaySickByPay]
    @lngFK [int]
AS
SELECT lngPKPaySick,
       lngFKPay
FROM [dbo].[tblPaySick]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaySickByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaySick]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPaySick, written as a subquery, gives the columns of
-- dstxPortalPaySick.

CREATE PROCEDURE [dbo].[spxSelectPortalPaySickByPay]
    @lngFKPay [int]
AS
SELECT lngPKPaySick,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPaySick]) AS vwPortalPaySick
WHERE lngFKPay = @lngFKPay
GO
