-- tblEmployeeBF: the employee BF rows, with the procedures of clsDALEmployeeBF.

CREATE TABLE [dbo].[tblEmployeeBF](
    [lngPKEmployeeBF] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeBF] PRIMARY KEY ([lngPKEmployeeBF])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeBF]
    @lngPK [int]
AS
SELECT lngPKEmployeeBF,
       lngFKEmployee
FROM [dbo].[tblEmployeeBF]
WHERE lngPKEmployeeBF = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeBF]
AS
SELECT lngPKEmployeeBF,
       lngFKEmployee
FROM [dbo].[tblEmployeeBF]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeBF]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeBF]
WHERE lngPKEmployeeBF = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeBF]
AS
DELETE FROM [dbo].[tblEmployeeBF]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeBF]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblEmployeeBF] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeBF]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblEmployeeBF]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKEmployeeBF = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeBFByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeBF,
       lngFKEmployee
FROM [dbo].[tblEmployeeBF]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeBFByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeBF]
WHERE lngFKEmployee = @lngFK
GO
