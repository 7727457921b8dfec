-- tblLUVPDBName: the LUVPDB name rows, with the procedures of clsDALLUVPDBName.

CREATE TABLE [dbo].[tblLUVPDBName](
    [lngPKLUVPDBName] [int] IDENTITY(1,1) NOT NULL,
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [strVPDBName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUVPDBName] PRIMARY KEY ([lngPKLUVPDBName])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUVPDBName]
    @lngPK [int]
AS
SELECT lngPKLUVPDBName,
       strVPDBName
FROM [dbo].[tblLUVPDBName]
WHERE lngPKLUVPDBName = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUVPDBName]
AS
SELECT lngPKLUVPDBName,
       strVPDBName
FROM [dbo].[tblLUVPDBName]
GO

CREATE PROCEDURE [dbo].[spDelete1LUVPDBName]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUVPDBName]
WHERE lngPKLUVPDBName = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUVPDBName]
AS
DELETE FROM [dbo].[tblLUVPDBName]
GO

CREATE PROCEDURE [dbo].[spInsertLUVPDBName]
    @strVPDBName [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUVPDBName] (strVPDBName)
VALUES (@strVPDBName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUVPDBName]
    @lngPK [int],
    @strVPDBName [nvarchar](255)
AS
UPDATE [dbo].[tblLUVPDBName]
SET strVPDBName = @strVPDBName
WHERE lngPKLUVPDBName = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromLUVPDBName]
    @strVPDBName [nvarchar](255)
AS
SELECT lngPKLUVPDBName,
       strVPDBName
FROM [dbo].[tblLUVPDBName]
WHERE strVPDBName = @strVPDBName
GO
