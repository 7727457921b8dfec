-- tblNotificationUpdate: the notification update rows, with the procedures of clsDALNotificationUpdate.

CREATE TABLE [dbo].[tblNotificationUpdate](
    [lngPKNotificationUpdate] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKNotificationUpdate] PRIMARY KEY ([lngPKNotificationUpdate])
)
GO

CREATE PROCEDURE [dbo].[spSelect1NotificationUpdate]
    @lngPK [int]
AS
SELECT lngPKNotificationUpdate,
       lngFKEmployee
FROM [dbo].[tblNotificationUpdate]
WHERE lngPKNotificationUpdate = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNotificationUpdate]
AS
SELECT lngPKNotificationUpdate,
       lngFKEmployee
FROM [dbo].[tblNotificationUpdate]
GO

CREATE PROCEDURE [dbo].[spDelete1NotificationUpdate]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNotificationUpdate]
WHERE lngPKNotificationUpdate = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNotificationUpdate]
AS
DELETE FROM [dbo].[tblNotificationUpdate]
GO

CREATE PROCEDURE [dbo].[spInsertNotificationUpdate]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblNotificationUpdate] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNotificationUpdate]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblNotificationUpdate]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKNotificationUpdate = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNotificationUpdateByEmployee]
    @lngFK [int]
AS
SELECT lngPKNotificationUpdate,
       lngFKEmployee
FROM [dbo].[tblNotificationUpdate]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNotificationUpdateByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNotificationUpdate]
WHERE lngFKEmployee = @lngFK
GO
