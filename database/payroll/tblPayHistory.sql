-- tblPayHistory: the pay history rows, with the procedures of clsDALPayHistory.

CREATE TABLE [dbo].[tblPayHistory](
    [lngPKPayHistory] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKPayFrequency] [int] NOT NULL DEFAULT 0,
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKPayHistory] PRIMARY KEY ([lngPKPayHistory])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayHistory]
    @lngPK [int]
AS
SELECT lngPKPayHistory,
       lngFKEmployee,
       lngFKPayFrequency,
       dtmPayDate
FROM [dbo].[tblPayHistory]
WHERE lngPKPayHistory = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayHistory]
AS
SELECT lngPKPayHistory,
       lngFKEmployee,
       lngFKPayFrequency,
       dtmPayDate
FROM [dbo].[tblPayHistory]
GO

CREATE PROCEDURE [dbo].[spDelete1PayHistory]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayHistory]
WHERE lngPKPayHistory = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayHistory]
AS
DELETE FROM [dbo].[tblPayHistory]
GO

CREATE PROCEDURE [dbo].[spInsertPayHistory]
    @lngFKEmployee [int],
    @lngFKPayFrequency [int],
    @dtmPayDate [datetime]
AS
INSERT INTO [dbo].[tblPayHistory] (lngFKEmployee, lngFKPayFrequency, dtmPayDate)
VALUES (@lngFKEmployee, @lngFKPayFrequency, @dtmPayDate)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayHistory]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKPayFrequency [int],
    @dtmPayDate [datetime]
AS
UPDATE [dbo].[tblPayHistory]
SET lngFKEmployee = @lngFKEmployee,
    lngFKPayFrequency = @lngFKPayFrequency,
    dtmPayDate = @dtmPayDate
WHERE lngPKPayHistory = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayHistoryByEmployee]
    @lngFK [int]
AS
SELECT lngPKPayHistory,
       lngFKEmployee,
       lngFKPayFrequency,
       dtmPayDate
FROM [dbo].[tblPayHistory]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayHistoryByPayFrequency]
    @lngFK [int]
AS
SELECT lngPKPayHistory,
       lngFKEmployee,
       lngFKPayFrequency,
       dtmPayDate
FROM [dbo].[tblPayHistory]
WHERE lngFKPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayHistoryByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayHistory]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayHistoryByPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayHistory]
WHERE lngFKPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectMostRecentByFKForPayHistoryByEmployee]
    @lngFK [int]
AS
SELECT TOP 1 lngPKPayHistory,
             lngFKEmployee,
             lngFKPayFrequency,
             dtmPayDate
FROM [dbo].[tblPayHistory]
WHERE lngFKEmployee = @lngFK ORDER BY dtmPayDate DESC, lngPKPayHistory DESC
GO
