-- tblUserEmployee: the user employee rows, with the procedures of clsDALUserEmployee.

CREATE TABLE [dbo].[tblUserEmployee](
    [lngPKUserEmployee] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKUserEmployee] PRIMARY KEY ([lngPKUserEmployee])
)
GO

CREATE PROCEDURE [dbo].[spSelect1UserEmployee]
    @lngPK [int]
AS
SELECT lngPKUserEmployee,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblUserEmployee]
WHERE lngPKUserEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllUserEmployee]
AS
SELECT lngPKUserEmployee,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblUserEmployee]
GO

CREATE PROCEDURE [dbo].[spDelete1UserEmployee]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblUserEmployee]
WHERE lngPKUserEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllUserEmployee]
AS
DELETE FROM [dbo].[tblUserEmployee]
GO

CREATE PROCEDURE [dbo].[spInsertUserEmployee]
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblUserEmployee] (lngFKEmployee, lngFKUser)
VALUES (@lngFKEmployee, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateUserEmployee]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblUserEmployee]
SET lngFKEmployee = @lngFKEmployee,
    lngFKUser = @lngFKUser
WHERE lngPKUserEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserEmployeeByEmployee]
    @lngFK [int]
AS
SELECT lngPKUserEmployee,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblUserEmployee]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserEmployeeByUser]
    @lngFK [int]
AS
SELECT lngPKUserEmployee,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblUserEmployee]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserEmployeeByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserEmployee]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserEmployeeByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserEmployee]
WHERE lngFKUser = @lngFK
GO
