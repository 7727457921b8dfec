-- tblPersonalRep: the personal rep rows, with the procedures of clsDALPersonalRep.

CREATE TABLE [dbo].[tblPersonalRep](
    [lngPKPersonalRep] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKTitlePersonalRep] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPersonalRep] PRIMARY KEY ([lngPKPersonalRep])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PersonalRep]
    @lngPK [int]
AS
SELECT lngPKPersonalRep,
       lngFKEmployee,
       lngFKTitlePersonalRep
FROM [dbo].[tblPersonalRep]
WHERE lngPKPersonalRep = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPersonalRep]
AS
SELECT lngPKPersonalRep,
       lngFKEmployee,
       lngFKTitlePersonalRep
FROM [dbo].[tblPersonalRep]
GO

CREATE PROCEDURE [dbo].[spDelete1PersonalRep]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPersonalRep]
WHERE lngPKPersonalRep = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPersonalRep]
AS
DELETE FROM [dbo].[tblPersonalRep]
GO

CREATE PROCEDURE [dbo].[spInsertPersonalRep]
    @lngFKEmployee [int],
    @lngFKTitlePersonalRep [int]
AS
INSERT INTO [dbo].[tblPersonalRep] (lngFKEmployee, lngFKTitlePersonalRep)
VALUES (@lngFKEmployee, @lngFKTitlePersonalRep)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePersonalRep]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKTitlePersonalRep [int]
AS
UPDATE [dbo].[tblPersonalRep]
SET lngFKEmployee = @lngFKEmployee,
    lngFKTitlePersonalRep = @lngFKTitlePersonalRep
WHERE lngPKPersonalRep = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPersonalRepByEmployee]
    @lngFK [int]
AS
SELECT lngPKPersonalRep,
       lngFKEmployee,
       lngFKTitlePersonalRep
FROM [dbo].[tblPersonalRep]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPersonalRepByTitlePersonalRep]
    @lngFK [int]
AS
SELECT lngPKPersonalRep,
       lngFKEmployee,
       lngFKTitlePersonalRep
FROM [dbo].[tblPersonalRep]
WHERE lngFKTitlePersonalRep = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPersonalRepByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPersonalRep]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPersonalRepByTitlePersonalRep]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPersonalRep]
WHERE lngFKTitlePersonalRep = @lngFK
GO
