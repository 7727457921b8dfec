-- tblDepartment: the department rows, with the procedures of clsDALDepartment.

CREATE TABLE [dbo].[tblDepartment](
    [lngPKDepartment] [int] IDENTITY(1,1) NOT NULL,
    [strShortCode] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strDepartmentName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKDepartment] PRIMARY KEY ([lngPKDepartment])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Department]
    @lngPK [int]
AS
SELECT lngPKDepartment,
       lngFKCompany,
       strDepartmentName
FROM [dbo].[tblDepartment]
WHERE lngPKDepartment = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllDepartment]
AS
SELECT lngPKDepartment,
       lngFKCompany,
       strDepartmentName
FROM [dbo].[tblDepartment]
GO

CREATE PROCEDURE [dbo].[spDelete1Department]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblDepartment]
WHERE lngPKDepartment = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllDepartment]
AS
DELETE FROM [dbo].[tblDepartment]
GO

CREATE PROCEDURE [dbo].[spInsertDepartment]
    @lngFKCompany [int],
    @strDepartmentName [nvarchar](255)
AS
INSERT INTO [dbo].[tblDepartment] (lngFKCompany, strDepartmentName)
VALUES (@lngFKCompany, @strDepartmentName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateDepartment]
    @lngPK [int],
    @lngFKCompany [int],
    @strDepartmentName [nvarchar](255)
AS
UPDATE [dbo].[tblDepartment]
SET lngFKCompany = @lngFKCompany,
    strDepartmentName = @strDepartmentName
WHERE lngPKDepartment = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDepartmentByCompany]
    @lngFK [int]
AS
SELECT lngPKDepartment,
       lngFKCompany,
       strDepartmentName
FROM [dbo].[tblDepartment]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDepartmentByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDepartment]
WHERE lngFKCompany = @lngFK
GO

-- The portal reader: the view vwPortalDepartment, written as a subquery, gives the columns of
-- dstxPortalDepartment; the department rows carry no upload state, so all of a company's rows wait for upload.

CREATE PROCEDURE [dbo].[spxSelectPortalDepartmentPendingUploadByFKCompany]
    @lngFKCompany [int]
AS
SELECT lngPKDepartment,
       lngFKCompany,
       strDepartmentName
FROM (SELECT *
    FROM [dbo].[tblDepartment]) AS vwPortalDepartment
WHERE lngFKCompany = @lngFKCompany
GO
