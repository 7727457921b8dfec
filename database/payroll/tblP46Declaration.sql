-- tblP46Declaration: the P46 declaration rows, with the procedures of clsDALP46Declaration.

CREATE TABLE [dbo].[tblP46Declaration](
    [lngPKP46Declaration] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKP46Declaration] PRIMARY KEY ([lngPKP46Declaration])
)
GO

CREATE PROCEDURE [dbo].[spSelect1P46Declaration]
    @lngPK [int]
AS
SELECT lngPKP46Declaration,
       lngFKEmployee
FROM [dbo].[tblP46Declaration]
WHERE lngPKP46Declaration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllP46Declaration]
AS
SELECT lngPKP46Declaration,
       lngFKEmployee
FROM [dbo].[tblP46Declaration]
GO

CREATE PROCEDURE [dbo].[spDelete1P46Declaration]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblP46Declaration]
WHERE lngPKP46Declaration = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllP46Declaration]
AS
DELETE FROM [dbo].[tblP46Declaration]
GO

CREATE PROCEDURE [dbo].[spInsertP46Declaration]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblP46Declaration] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateP46Declaration]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblP46Declaration]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKP46Declaration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForP46DeclarationByEmployee]
    @lngFK [int]
AS
SELECT lngPKP46Declaration,
       lngFKEmployee
FROM [dbo].[tblP46Declaration]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForP46DeclarationByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblP46Declaration]
WHERE lngFKEmployee = @lngFK
GO
