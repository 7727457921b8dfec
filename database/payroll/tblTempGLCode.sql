-- tblTempGLCode: the temp GL code rows, with the procedures of clsDALTempGLCode.

CREATE TABLE [dbo].[tblTempGLCode](
    [lngPKTempGLCode] [int] IDENTITY(1,1) NOT NULL,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKDivision] [int] NOT NULL DEFAULT 0,
    [lngFKLocation] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempGLCode] PRIMARY KEY ([lngPKTempGLCode])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempGLCode]
    @lngPK [int]
AS
SELECT lngPKTempGLCode,
       lngFKDepartment,
       lngFKDivision,
       lngFKLocation
FROM [dbo].[tblTempGLCode]
WHERE lngPKTempGLCode = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempGLCode]
AS
SELECT lngPKTempGLCode,
       lngFKDepartment,
       lngFKDivision,
       lngFKLocation
FROM [dbo].[tblTempGLCode]
GO

CREATE PROCEDURE [dbo].[spDelete1TempGLCode]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempGLCode]
WHERE lngPKTempGLCode = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempGLCode]
AS
DELETE FROM [dbo].[tblTempGLCode]
GO

CREATE PROCEDURE [dbo].[spInsertTempGLCode]
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKLocation [int]
AS
INSERT INTO [dbo].[tblTempGLCode] (lngFKDepartment, lngFKDivision, lngFKLocation)
VALUES (@lngFKDepartment, @lngFKDivision, @lngFKLocation)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempGLCode]
    @lngPK [int],
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKLocation [int]
AS
UPDATE [dbo].[tblTempGLCode]
SET lngFKDepartment = @lngFKDepartment,
    lngFKDivision = @lngFKDivision,
    lngFKLocation = @lngFKLocation
WHERE lngPKTempGLCode = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempGLCodeByDepartment]
    @lngFK [int]
AS
SELECT lngPKTempGLCode,
       lngFKDepartment,
       lngFKDivision,
       lngFKLocation
FROM [dbo].[tblTempGLCode]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempGLCodeByDivision]
    @lngFK [int]
AS
SELECT lngPKTempGLCode,
       lngFKDepartment,
       lngFKDivision,
       lngFKLocation
FROM [dbo].[tblTempGLCode]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempGLCodeByLocation]
    @lngFK [int]
AS
SELECT lngPKTempGLCode,
       lngFKDepartment,
       lngFKDivision,
       lngFKLocation
FROM [dbo].[tblTempGLCode]
WHERE lngFKLocation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempGLCodeByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempGLCode]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempGLCodeByDivision]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempGLCode]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempGLCodeByLocation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempGLCode]
WHERE lngFKLocation = @lngFK
GO
