-- tblDepartmentCosting: the department costing rows, with the procedures of clsDALDepartmentCosting.

CREATE TABLE [dbo].[tblDepartmentCosting](
    [lngPKDepartmentCosting] [int] IDENTITY(1,1) NOT NULL,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKDepartmentCosting] PRIMARY KEY ([lngPKDepartmentCosting])
)
GO

CREATE PROCEDURE [dbo].[spSelect1DepartmentCosting]
    @lngPK [int]
AS
SELECT lngPKDepartmentCosting,
       lngFKDepartment,
       lngFKEmployee
FROM [dbo].[tblDepartmentCosting]
WHERE lngPKDepartmentCosting = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllDepartmentCosting]
AS
SELECT lngPKDepartmentCosting,
       lngFKDepartment,
       lngFKEmployee
FROM [dbo].[tblDepartmentCosting]
GO

CREATE PROCEDURE [dbo].[spDelete1DepartmentCosting]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblDepartmentCosting]
WHERE lngPKDepartmentCosting = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllDepartmentCosting]
AS
DELETE FROM [dbo].[tblDepartmentCosting]
GO

CREATE PROCEDURE [dbo].[spInsertDepartmentCosting]
    @lngFKDepartment [int],
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblDepartmentCosting] (lngFKDepartment, lngFKEmployee)
VALUES (@lngFKDepartment, @lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateDepartmentCosting]
    @lngPK [int],
    @lngFKDepartment [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblDepartmentCosting]
SET lngFKDepartment = @lngFKDepartment,
    lngFKEmployee = @lngFKEmployee
WHERE lngPKDepartmentCosting = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDepartmentCostingByDepartment]
    @lngFK [int]
AS
SELECT lngPKDepartmentCosting,
       lngFKDepartment,
       lngFKEmployee
FROM [dbo].[tblDepartmentCosting]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDepartmentCostingByEmployee]
    @lngFK [int]
AS
SELECT lngPKDepartmentCosting,
       lngFKDepartment,
       lngFKEmployee
FROM [dbo].[tblDepartmentCosting]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDepartmentCostingByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDepartmentCosting]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDepartmentCostingByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDepartmentCosting]
WHERE lngFKEmployee = @lngFK
GO
