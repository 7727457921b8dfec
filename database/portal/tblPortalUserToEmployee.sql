-- tblPortalUserToEmployee: the portal's UserToEmployee rows, with the procedures of clsDALPortalUserToEmployee.

CREATE TABLE [dbo].[tblPortalUserToEmployee](
    [lngWPKPortalUserToEmployee] [bigint] IDENTITY(1,1) NOT NULL,
    [lngWFKPortalUser] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalEmployee] [bigint] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalUserToEmployee] PRIMARY KEY ([lngWPKPortalUserToEmployee])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PortalUserToEmployee]
    @lngWPK [bigint]
AS
SELECT lngWPKPortalUserToEmployee,
       lngWFKPortalUser,
       lngWFKPortalEmployee
FROM [dbo].[tblPortalUserToEmployee]
WHERE lngWPKPortalUserToEmployee = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPortalUserToEmployee]
AS
SELECT lngWPKPortalUserToEmployee,
       lngWFKPortalUser,
       lngWFKPortalEmployee
FROM [dbo].[tblPortalUserToEmployee]
GO

CREATE PROCEDURE [dbo].[spDelete1PortalUserToEmployee]
    @lngWPK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserToEmployee]
WHERE lngWPKPortalUserToEmployee = @lngWPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPortalUserToEmployee]
AS
DELETE FROM [dbo].[tblPortalUserToEmployee]
GO

CREATE PROCEDURE [dbo].[spInsertPortalUserToEmployee]
    @lngWFKPortalUser [bigint],
    @lngWFKPortalEmployee [bigint]
AS
INSERT INTO [dbo].[tblPortalUserToEmployee] (lngWFKPortalUser, lngWFKPortalEmployee)
VALUES (@lngWFKPortalUser, @lngWFKPortalEmployee)

-- The data layer reads the new key as a bigint.
SELECT CAST(SCOPE_IDENTITY() AS [bigint])
GO

CREATE PROCEDURE [dbo].[spUpdatePortalUserToEmployee]
    @lngWPK [bigint],
    @lngWFKPortalUser [bigint],
    @lngWFKPortalEmployee [bigint]
AS
UPDATE [dbo].[tblPortalUserToEmployee]
SET lngWFKPortalUser = @lngWFKPortalUser,
    lngWFKPortalEmployee = @lngWFKPortalEmployee
WHERE lngWPKPortalUserToEmployee = @lngWPK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalUserToEmployeeByPortalEmployee]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalUserToEmployee,
       lngWFKPortalUser,
       lngWFKPortalEmployee
FROM [dbo].[tblPortalUserToEmployee]
WHERE lngWFKPortalEmployee = @lngWFK
GO

CREATE PROCEDURE [dbo].[spSelectByWFKForPortalUserToEmployeeByPortalUser]
    @lngWFK [bigint]
AS
SELECT lngWPKPortalUserToEmployee,
       lngWFKPortalUser,
       lngWFKPortalEmployee
FROM [dbo].[tblPortalUserToEmployee]
WHERE lngWFKPortalUser = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalUserToEmployeeByPortalEmployee]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserToEmployee]
WHERE lngWFKPortalEmployee = @lngWFK
GO

CREATE PROCEDURE [dbo].[spDeleteByWFKForPortalUserToEmployeeByPortalUser]
    @lngWFK [bigint]
AS
DELETE FROM [dbo].[tblPortalUserToEmployee]
WHERE lngWFKPortalUser = @lngWFK
GO
