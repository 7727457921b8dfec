-- tblNotifications: the notifications rows, with the procedures of clsDALNotifications.

CREATE TABLE [dbo].[tblNotifications](
    [lngPKNotifications] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKNotifications] PRIMARY KEY ([lngPKNotifications])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Notifications]
    @lngPK [int]
AS
SELECT lngPKNotifications,
       lngFKCompany
FROM [dbo].[tblNotifications]
WHERE lngPKNotifications = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNotifications]
AS
SELECT lngPKNotifications,
       lngFKCompany
FROM [dbo].[tblNotifications]
GO

CREATE PROCEDURE [dbo].[spDelete1Notifications]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNotifications]
WHERE lngPKNotifications = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNotifications]
AS
DELETE FROM [dbo].[tblNotifications]
GO

CREATE PROCEDURE [dbo].[spInsertNotifications]
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblNotifications] (lngFKCompany)
VALUES (@lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNotifications]
    @lngPK [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblNotifications]
SET lngFKCompany = @lngFKCompany
WHERE lngPKNotifications = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNotificationsByCompany]
    @lngFK [int]
AS
SELECT lngPKNotifications,
       lngFKCompany
FROM [dbo].[tblNotifications]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNotificationsByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNotifications]
WHERE lngFKCompany = @lngFK
GO
