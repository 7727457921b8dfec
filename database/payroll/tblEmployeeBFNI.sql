-- tblEmployeeBFNI: the employee BFNI rows, with the procedures of clsDALEmployeeBFNI.

CREATE TABLE [dbo].[tblEmployeeBFNI](
    [lngPKEmployeeBFNI] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeBFNI] PRIMARY KEY ([lngPKEmployeeBFNI])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeBFNI]
    @lngPK [int]
AS
SELECT lngPKEmployeeBFNI,
       lngFKEmployee,
       lngFKLUNICode
FROM [dbo].[tblEmployeeBFNI]
WHERE lngPKEmployeeBFNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeBFNI]
AS
SELECT lngPKEmployeeBFNI,
       lngFKEmployee,
       lngFKLUNICode
FROM [dbo].[tblEmployeeBFNI]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeBFNI]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeBFNI]
WHERE lngPKEmployeeBFNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeBFNI]
AS
DELETE FROM [dbo].[tblEmployeeBFNI]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeBFNI]
    @lngFKEmployee [int],
    @lngFKLUNICode [int]
AS
INSERT INTO [dbo].[tblEmployeeBFNI] (lngFKEmployee, lngFKLUNICode)
VALUES (@lngFKEmployee, @lngFKLUNICode)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeBFNI]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKLUNICode [int]
AS
UPDATE [dbo].[tblEmployeeBFNI]
SET lngFKEmployee = @lngFKEmployee,
    lngFKLUNICode = @lngFKLUNICode
WHERE lngPKEmployeeBFNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeBFNIByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeBFNI,
       lngFKEmployee,
       lngFKLUNICode
FROM [dbo].[tblEmployeeBFNI]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeBFNIByLUNICode]
    @lngFK [int]
AS
SELECT lngPKEmployeeBFNI,
       lngFKEmployee,
       lngFKLUNICode
FROM [dbo].[tblEmployeeBFNI]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeBFNIByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeBFNI]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeBFNIByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeBFNI]
WHERE lngFKLUNICode = @lngFK
GO
