-- tblTempP14P60NI: the temp P14 P60 NI rows, with the procedures of clsDALTempP14P60NI.

CREATE TABLE [dbo].[tblTempP14P60NI](
    [lngPKTempP14P60NI] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempP14P60NI] PRIMARY KEY ([lngPKTempP14P60NI])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempP14P60NI]
    @lngPK [int]
AS
SELECT lngPKTempP14P60NI,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblTempP14P60NI]
WHERE lngPKTempP14P60NI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempP14P60NI]
AS
SELECT lngPKTempP14P60NI,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblTempP14P60NI]
GO

CREATE PROCEDURE [dbo].[spDelete1TempP14P60NI]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempP14P60NI]
WHERE lngPKTempP14P60NI = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempP14P60NI]
AS
DELETE FROM [dbo].[tblTempP14P60NI]
GO

CREATE PROCEDURE [dbo].[spInsertTempP14P60NI]
    @lngFKCompany [int],
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblTempP14P60NI] (lngFKCompany, lngFKEmployee, lngFKUser)
VALUES (@lngFKCompany, @lngFKEmployee, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempP14P60NI]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblTempP14P60NI]
SET lngFKCompany = @lngFKCompany,
    lngFKEmployee = @lngFKEmployee,
    lngFKUser = @lngFKUser
WHERE lngPKTempP14P60NI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempP14P60NIByCompany]
    @lngFK [int]
AS
SELECT lngPKTempP14P60NI,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblTempP14P60NI]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempP14P60NIByEmployee]
    @lngFK [int]
AS
SELECT lngPKTempP14P60NI,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblTempP14P60NI]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempP14P60NIByUser]
    @lngFK [int]
AS
SELECT lngPKTempP14P60NI,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblTempP14P60NI]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempP14P60NIByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempP14P60NI]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempP14P60NIByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempP14P60NI]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempP14P60NIByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempP14P60NI]
WHERE lngFKUser = @lngFK
GO
