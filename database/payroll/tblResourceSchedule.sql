-- tblResourceSchedule: the resource schedule rows, with the procedures of clsDALResourceSchedule.

CREATE TABLE [dbo].[tblResourceSchedule](
    [lngPKResourceSchedule] [int] IDENTITY(1,1) NOT NULL,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKResourceSchedule] PRIMARY KEY ([lngPKResourceSchedule])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ResourceSchedule]
    @lngPK [int]
AS
SELECT lngPKResourceSchedule,
       lngFKUser
FROM [dbo].[tblResourceSchedule]
WHERE lngPKResourceSchedule = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllResourceSchedule]
AS
SELECT lngPKResourceSchedule,
       lngFKUser
FROM [dbo].[tblResourceSchedule]
GO

CREATE PROCEDURE [dbo].[spDelete1ResourceSchedule]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblResourceSchedule]
WHERE lngPKResourceSchedule = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllResourceSchedule]
AS
DELETE FROM [dbo].[tblResourceSchedule]
GO

CREATE PROCEDURE [dbo].[spInsertResourceSchedule]
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblResourceSchedule] (lngFKUser)
VALUES (@lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateResourceSchedule]
    @lngPK [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblResourceSchedule]
SET lngFKUser = @lngFKUser
WHERE lngPKResourceSchedule = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForResourceScheduleByUser]
    @lngFK [int]
AS
SELECT lngPKResourceSchedule,
       lngFKUser
FROM [dbo].[tblResourceSchedule]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForResourceScheduleByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblResourceSchedule]
WHERE lngFKUser = @lngFK
GO
