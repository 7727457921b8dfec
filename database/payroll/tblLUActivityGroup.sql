-- tblLUActivityGroup: the LU activity group rows, with the procedures of clsDALLUActivityGroup.

CREATE TABLE [dbo].[tblLUActivityGroup](
    [lngPKLUActivityGroup] [int] IDENTITY(1,1) NOT NULL,
    [strActivityGroupName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUActivityGroup] PRIMARY KEY ([lngPKLUActivityGroup])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUActivityGroup]
    @lngPK [int]
AS
SELECT lngPKLUActivityGroup,
       strActivityGroupName
FROM [dbo].[tblLUActivityGroup]
WHERE lngPKLUActivityGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUActivityGroup]
AS
SELECT lngPKLUActivityGroup,
       strActivityGroupName
FROM [dbo].[tblLUActivityGroup]
GO

CREATE PROCEDURE [dbo].[spDelete1LUActivityGroup]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUActivityGroup]
WHERE lngPKLUActivityGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUActivityGroup]
AS
DELETE FROM [dbo].[tblLUActivityGroup]
GO

CREATE PROCEDURE [dbo].[spInsertLUActivityGroup]
    @strActivityGroupName [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUActivityGroup] (strActivityGroupName)
VALUES (@strActivityGroupName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUActivityGroup]
    @lngPK [int],
    @strActivityGroupName [nvarchar](255)
AS
UPDATE [dbo].[tblLUActivityGroup]
SET strActivityGroupName = @strActivityGroupName
WHERE lngPKLUActivityGroup = @lngPK
GO
