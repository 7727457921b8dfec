-- tblPlannedPeriod: the planned period rows, with the procedures of clsDALPlannedPeriod.

CREATE TABLE [dbo].[tblPlannedPeriod](
    [lngPKPlannedPeriod] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPlannedResource] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPlannedPeriod] PRIMARY KEY ([lngPKPlannedPeriod])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PlannedPeriod]
    @lngPK [int]
AS
SELECT lngPKPlannedPeriod,
       lngFKPlannedResource
FROM [dbo].[tblPlannedPeriod]
WHERE lngPKPlannedPeriod = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPlannedPeriod]
AS
SELECT lngPKPlannedPeriod,
       lngFKPlannedResource
FROM [dbo].[tblPlannedPeriod]
GO

CREATE PROCEDURE [dbo].[spDelete1PlannedPeriod]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPlannedPeriod]
WHERE lngPKPlannedPeriod = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPlannedPeriod]
AS
DELETE FROM [dbo].[tblPlannedPeriod]
GO

CREATE PROCEDURE [dbo].[spInsertPlannedPeriod]
    @lngFKPlannedResource [int]
AS
INSERT INTO [dbo].[tblPlannedPeriod] (lngFKPlannedResource)
VALUES (@lngFKPlannedResource)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePlannedPeriod]
    @lngPK [int],
    @lngFKPlannedResource [int]
AS
UPDATE [dbo].[tblPlannedPeriod]
SET lngFKPlannedResource = @lngFKPlannedResource
WHERE lngPKPlannedPeriod = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPlannedPeriodByPlannedResource]
    @lngFK [int]
AS
SELECT lngPKPlannedPeriod,
       lngFKPlannedResource
FROM [dbo].[tblPlannedPeriod]
WHERE lngFKPlannedResource = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPlannedPeriodByPlannedResource]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPlannedPeriod]
WHERE lngFKPlannedResource = @lngFK
GO
