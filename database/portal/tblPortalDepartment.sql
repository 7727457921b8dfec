-- tblPortalDepartment: the portal's Department rows, with the procedures of clsDALPortalDepartment.

CREATE TABLE [dbo].[tblPortalDepartment](
    [lngWPKPortalDepartment] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalCompany] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [lngPKPortalDepartment] [int] NOT NULL DEFAULT 0,
    [strDepartmentName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalDepartment] PRIMARY KEY ([lngWPKPortalDepartment])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalDepartment]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalDepartment,
       lngWFKPortalCompany,
       lngWFKPortalRegistration,
       lngPKPortalDepartment,
       strDepartmentName
FROM [dbo].[tblPortalDepartment]
WHERE lngWPKPortalDepartment = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalDepartment]
AS
SELECT lngWPKPortalDepartment,
       lngWFKPortalCompany,
       lngWFKPortalRegistration,
       lngPKPortalDepartment,
       strDepartmentName
FROM [dbo].[tblPortalDepartment]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalDepartment]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalDepartment]
WHERE lngWPKPortalDepartment = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalDepartment]
AS
DELETE FROM [dbo].[tblPortalDepartment]
GO

CREATE PROCEDURE [dbo].[spInsertPortalDepartment]
    @lngWFKPortalCompany [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngPKPortalDepartment [int],
    @strDepartmentName [nvarchar](255)
AS
INSERT INTO [dbo].[tblPortalDepartment] (lngWFKPortalCompany, lngWFKPortalRegistration, lngPKPortalDepartment, strDepartmentName)
VALUES (@lngWFKPortalCompany, @lngWFKPortalRegistration, @lngPKPortalDepartment, @strDepartmentName)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalDepartment]
    @lngWPK [bigint],
    @lngWFKPortalCompany [bigint],
    @lngWFKPortalRegistration [bigint],
    @lngPKPortalDepartment [int],
    @strDepartmentName [nvarchar](255)
AS
UPDATE [dbo].[tblPortalDepartment]
SET lngWFKPortalCompany = @lngWFKPortalCompany,
    lngWFKPortalRegistration = @lngWFKPortalRegistration,
    lngPKPortalDepartment = @lngPKPortalDepartment,
    strDepartmentName = @strDepartmentName
WHERE lngWPKPortalDepartment = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalDepartmentByPortalCompany]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalDepartment,
       lngWFKPortalCompany,
       lngWFKPortalRegistration,
       lngPKPortalDepartment,
       strDepartmentName
FROM [dbo].[tblPortalDepartment]
WHERE lngWFKPortalCompany = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalDepartmentByPortalCompany]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalDepartment]
WHERE lngWFKPortalCompany = @lngWFK
GO
