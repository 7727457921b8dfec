-- tblScheduledPeriod: the scheduled period rows, with the procedures of clsDALScheduledPeriod.

CREATE TABLE [dbo].[tblScheduledPeriod](
    [lngPKScheduledPeriod] [int] IDENTITY(1,1) NOT NULL,
    [lngFKResourceSchedule] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKScheduledPeriod] PRIMARY KEY ([lngPKScheduledPeriod])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ScheduledPeriod]
    @lngPK [int]
AS
SELECT lngPKScheduledPeriod,
       lngFKResourceSchedule
FROM [dbo].[tblScheduledPeriod]
WHERE lngPKScheduledPeriod = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllScheduledPeriod]
AS
SELECT lngPKScheduledPeriod,
       lngFKResourceSchedule
FROM [dbo].[tblScheduledPeriod]
GO

CREATE PROCEDURE [dbo].[spDelete1ScheduledPeriod]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblScheduledPeriod]
WHERE lngPKScheduledPeriod = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllScheduledPeriod]
AS
DELETE FROM [dbo].[tblScheduledPeriod]
GO

CREATE PROCEDURE [dbo].[spInsertScheduledPeriod]
    @lngFKResourceSchedule [int]
AS
INSERT INTO [dbo].[tblScheduledPeriod] (lngFKResourceSchedule)
VALUES (@lngFKResourceSchedule)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateScheduledPeriod]
    @lngPK [int],
    @lngFKResourceSchedule [int]
AS
UPDATE [dbo].[tblScheduledPeriod]
SET lngFKResourceSchedule = @lngFKResourceSchedule
WHERE lngPKScheduledPeriod = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForScheduledPeriodByResourceSchedule]
    @lngFK [int]
AS
SELECT lngPKScheduledPeriod,
       lngFKResourceSchedule
FROM [dbo].[tblScheduledPeriod]
WHERE lngFKResourceSchedule = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForScheduledPeriodByResourceSchedule]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblScheduledPeriod]
WHERE lngFKResourceSchedule = @lngFK
GO
