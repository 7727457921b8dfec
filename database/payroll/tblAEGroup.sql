-- tblAEGroup: the AE group rows, with the procedures of clsDALAEGroup.

CREATE TABLE [dbo].[tblAEGroup](
    [lngPKAEGroup] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strAEGroup] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKAEGroup] PRIMARY KEY ([lngPKAEGroup])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AEGroup]
    @lngPK [int]
AS
SELECT lngPKAEGroup,
       lngFKCompany,
       strAEGroup
FROM [dbo].[tblAEGroup]
WHERE lngPKAEGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAEGroup]
AS
SELECT lngPKAEGroup,
       lngFKCompany,
       strAEGroup
FROM [dbo].[tblAEGroup]
GO

CREATE PROCEDURE [dbo].[spDelete1AEGroup]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAEGroup]
WHERE lngPKAEGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAEGroup]
AS
DELETE FROM [dbo].[tblAEGroup]
GO

CREATE PROCEDURE [dbo].[spInsertAEGroup]
    @lngFKCompany [int],
    @strAEGroup [nvarchar](255)
AS
INSERT INTO [dbo].[tblAEGroup] (lngFKCompany, strAEGroup)
VALUES (@lngFKCompany, @strAEGroup)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAEGroup]
    @lngPK [int],
    @lngFKCompany [int],
    @strAEGroup [nvarchar](255)
AS
UPDATE [dbo].[tblAEGroup]
SET lngFKCompany = @lngFKCompany,
    strAEGroup = @strAEGroup
WHERE lngPKAEGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAEGroupByCompany]
    @lngFK [int]
AS
SELECT lngPKAEGroup,
       lngFKCompany,
       strAEGroup
FROM [dbo].[tblAEGroup]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAEGroupByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAEGroup]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectAEGroupByEmployee]
    @lngFKEmployee [int]
AS
SELECT g.*
FROM [dbo].[tblAEGroup] g
INNER JOIN [dbo].[tblEmployee] e ON e.lngFKAEGroup = g.lngPKAEGroup
WHERE e.lngPKEmployee = @lngFKEmployee
GO

CREATE PROCEDURE [dbo].[spxSelectAEGroupByNameForCompany]
    @lngFKCompany [int],
    @strAEGroup [nvarchar](255)
AS
SELECT lngPKAEGroup,
       lngFKCompany,
       strAEGroup
FROM [dbo].[tblAEGroup]
WHERE lngFKCompany = @lngFKCompany AND strAEGroup = @strAEGroup
GO
