-- tblUser: the user rows, with the procedures of clsDALUser.

CREATE TABLE [dbo].[tblUser](
    [lngPKUser] [int] IDENTITY(1,1) NOT NULL,
    [blnHideXMLMsg] [bit] NOT NULL DEFAULT 0,
    [blnRTIUIEnabled] [bit] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKCurrentSection] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [blnSupervisor] [bit] NOT NULL DEFAULT 0,
    [strUserName] [nvarchar](255) NOT NULL DEFAULT '',
    [strFirstName] [nvarchar](255) NOT NULL DEFAULT '',
    [strLastName] [nvarchar](255) NOT NULL DEFAULT '',
    [strPassword] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKUser] PRIMARY KEY ([lngPKUser])
)
GO

CREATE PROCEDURE [dbo].[spSelect1User]
    @lngPK [int]
AS
SELECT lngPKUser,
       lngFKCompany,
       lngFKCurrentSection,
       lngFKEmployee,
       blnSupervisor,
       strUserName,
       strFirstName,
       strLastName
FROM [dbo].[tblUser]
WHERE lngPKUser = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllUser]
AS
SELECT lngPKUser,
       lngFKCompany,
       lngFKCurrentSection,
       lngFKEmployee,
       blnSupervisor,
       strUserName,
       strFirstName,
       strLastName
FROM [dbo].[tblUser]
GO

CREATE PROCEDURE [dbo].[spDelete1User]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblUser]
WHERE lngPKUser = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllUser]
AS
DELETE FROM [dbo].[tblUser]
GO

CREATE PROCEDURE [dbo].[spInsertUser]
    @lngFKCompany [int],
    @lngFKCurrentSection [int],
    @lngFKEmployee [int],
    @blnSupervisor [bit],
    @strUserName [nvarchar](255),
    @strFirstName [nvarchar](255),
    @strLastName [nvarchar](255)
AS
INSERT INTO [dbo].[tblUser] (lngFKCompany, lngFKCurrentSection, lngFKEmployee, blnSupervisor, strUserName, strFirstName, strLastName)
VALUES (@lngFKCompany, @lngFKCurrentSection, @lngFKEmployee, @blnSupervisor, @strUserName, @strFirstName, @strLastName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateUser]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKCurrentSection [int],
    @lngFKEmployee [int],
    @blnSupervisor [bit],
    @strUserName [nvarchar](255),
    @strFirstName [nvarchar](255),
    @strLastName [nvarchar](255)
AS
UPDATE [dbo].[tblUser]
SET lngFKCompany = @lngFKCompany,
    lngFKCurrentSection = @lngFKCurrentSection,
    lngFKEmployee = @lngFKEmployee,
    blnSupervisor = @blnSupervisor,
    strUserName = @strUserName,
    strFirstName = @strFirstName,
    strLastName = @strLastName
WHERE lngPKUser = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserByCompany]
    @lngFK [int]
AS
SELECT lngPKUser,
       lngFKCompany,
       lngFKCurrentSection,
       lngFKEmployee,
       blnSupervisor,
       strUserName,
       strFirstName,
       strLastName
FROM [dbo].[tblUser]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserByCurrentSection]
    @lngFK [int]
AS
SELECT lngPKUser,
       lngFKCompany,
       lngFKCurrentSection,
       lngFKEmployee,
       blnSupervisor,
       strUserName,
       strFirstName,
       strLastName
FROM [dbo].[tblUser]
WHERE lngFKCurrentSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserByEmployee]
    @lngFK [int]
AS
SELECT lngPKUser,
       lngFKCompany,
       lngFKCurrentSection,
       lngFKEmployee,
       blnSupervisor,
       strUserName,
       strFirstName,
       strLastName
FROM [dbo].[tblUser]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUser]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserByCurrentSection]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUser]
WHERE lngFKCurrentSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUser]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectUserKeyFields]
    @lngenmOrder [int]
AS
SELECT *
FROM (SELECT lngPKUser, strUserName, strFirstName, strLastName
    FROM [dbo].[tblUser]) AS vwUserKeyFields
ORDER BY CASE WHEN @lngenmOrder = 1 THEN strUserName END, strLastName, strFirstName, strUserName
GO

CREATE PROCEDURE [dbo].[spxSelectUserByUsernameAndPassword]
    @strUserName [nvarchar](255),
    @strPassword [nvarchar](255)
AS
SELECT lngPKUser,
       lngFKCompany,
       lngFKCurrentSection,
       lngFKEmployee,
       blnSupervisor,
       strUserName,
       strFirstName,
       strLastName
FROM [dbo].[tblUser]
WHERE strUserName = @strUserName AND strPassword = @strPassword
GO
