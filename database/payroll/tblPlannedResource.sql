-- tblPlannedResource: the planned resource rows, with the procedures of clsDALPlannedResource.

CREATE TABLE [dbo].[tblPlannedResource](
    [lngPKPlannedResource] [int] IDENTITY(1,1) NOT NULL,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPlannedResource] PRIMARY KEY ([lngPKPlannedResource])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PlannedResource]
    @lngPK [int]
AS
SELECT lngPKPlannedResource,
       lngFKUser
FROM [dbo].[tblPlannedResource]
WHERE lngPKPlannedResource = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPlannedResource]
AS
SELECT lngPKPlannedResource,
       lngFKUser
FROM [dbo].[tblPlannedResource]
GO

CREATE PROCEDURE [dbo].[spDelete1PlannedResource]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPlannedResource]
WHERE lngPKPlannedResource = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPlannedResource]
AS
DELETE FROM [dbo].[tblPlannedResource]
GO

CREATE PROCEDURE [dbo].[spInsertPlannedResource]
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblPlannedResource] (lngFKUser)
VALUES (@lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePlannedResource]
    @lngPK [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblPlannedResource]
SET lngFKUser = @lngFKUser
WHERE lngPKPlannedResource = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPlannedResourceByUser]
    @lngFK [int]
AS
SELECT lngPKPlannedResource,
       lngFKUser
FROM [dbo].[tblPlannedResource]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPlannedResourceByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPlannedResource]
WHERE lngFKUser = @lngFK
GO
