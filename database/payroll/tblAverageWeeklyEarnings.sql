-- tblAverageWeeklyEarnings: the average weekly earnings rows, with the procedures of clsDALAverageWeeklyEarnings.

CREATE TABLE [dbo].[tblAverageWeeklyEarnings](
    [lngPKAverageWeeklyEarnings] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKAverageWeeklyEarnings] PRIMARY KEY ([lngPKAverageWeeklyEarnings])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AverageWeeklyEarnings]
    @lngPK [int]
AS
SELECT lngPKAverageWeeklyEarnings,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblAverageWeeklyEarnings]
WHERE lngPKAverageWeeklyEarnings = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAverageWeeklyEarnings]
AS
SELECT lngPKAverageWeeklyEarnings,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblAverageWeeklyEarnings]
GO

CREATE PROCEDURE [dbo].[spDelete1AverageWeeklyEarnings]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAverageWeeklyEarnings]
WHERE lngPKAverageWeeklyEarnings = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAverageWeeklyEarnings]
AS
DELETE FROM [dbo].[tblAverageWeeklyEarnings]
GO

CREATE PROCEDURE [dbo].[spInsertAverageWeeklyEarnings]
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblAverageWeeklyEarnings] (lngFKEmployee, lngFKUser)
VALUES (@lngFKEmployee, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAverageWeeklyEarnings]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblAverageWeeklyEarnings]
SET lngFKEmployee = @lngFKEmployee,
    lngFKUser = @lngFKUser
WHERE lngPKAverageWeeklyEarnings = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAverageWeeklyEarningsByEmployee]
    @lngFK [int]
AS
SELECT lngPKAverageWeeklyEarnings,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblAverageWeeklyEarnings]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAverageWeeklyEarningsByUser]
    @lngFK [int]
AS
SELECT lngPKAverageWeeklyEarnings,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblAverageWeeklyEarnings]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAverageWeeklyEarningsByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAverageWeeklyEarnings]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAverageWeeklyEarningsByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAverageWeeklyEarnings]
WHERE lngFKUser = @lngFK
GO
