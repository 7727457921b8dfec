-- tblP46ExPatDeclaration: the P46 ex pat declaration rows, with the procedures of clsDALP46ExPatDeclaration.

CREATE TABLE [dbo].[tblP46ExPatDeclaration](
    [lngPKP46ExPatDeclaration] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKP46ExPatDeclaration] PRIMARY KEY ([lngPKP46ExPatDeclaration])
)
GO

CREATE PROCEDURE [dbo].[spSelect1P46ExPatDeclaration]
    @lngPK [int]
AS
SELECT lngPKP46ExPatDeclaration,
       lngFKEmployee
FROM [dbo].[tblP46ExPatDeclaration]
WHERE lngPKP46ExPatDeclaration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllP46ExPatDeclaration]
AS
SELECT lngPKP46ExPatDeclaration,
       lngFKEmployee
FROM [dbo].[tblP46ExPatDeclaration]
GO

CREATE PROCEDURE [dbo].[spDelete1P46ExPatDeclaration]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblP46ExPatDeclaration]
WHERE lngPKP46ExPatDeclaration = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllP46ExPatDeclaration]
AS
DELETE FROM [dbo].[tblP46ExPatDeclaration]
GO

CREATE PROCEDURE [dbo].[spInsertP46ExPatDeclaration]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblP46ExPatDeclaration] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateP46ExPatDeclaration]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblP46ExPatDeclaration]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKP46ExPatDeclaration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForP46ExPatDeclarationByEmployee]
    @lngFK [int]
AS
SELECT lngPKP46ExPatDeclaration,
       lngFKEmployee
FROM [dbo].[tblP46ExPatDeclaration]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForP46ExPatDeclarationByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblP46ExPatDeclaration]
WHERE lngFKEmployee = @lngFK
GO
