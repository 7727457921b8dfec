-- tblTempQPortalUpdate: the temp q portal update rows, with the procedures of clsDALTempQPortalUpdate.

CREATE TABLE [dbo].[tblTempQPortalUpdate](
    [lngPKTempQPortalUpdate] [int] IDENTITY(1,1) NOT NULL,
    [strTableName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTempQPortalUpdate] PRIMARY KEY ([lngPKTempQPortalUpdate])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempQPortalUpdate]
    @lngPK [int]
AS
SELECT lngPKTempQPortalUpdate,
       strTableName
FROM [dbo].[tblTempQPortalUpdate]
WHERE lngPKTempQPortalUpdate = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempQPortalUpdate]
AS
SELECT lngPKTempQPortalUpdate,
       strTableName
FROM [dbo].[tblTempQPortalUpdate]
GO

CREATE PROCEDURE [dbo].[spDelete1TempQPortalUpdate]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempQPortalUpdate]
WHERE lngPKTempQPortalUpdate = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempQPortalUpdate]
AS
DELETE FROM [dbo].[tblTempQPortalUpdate]
GO

CREATE PROCEDURE [dbo].[spInsertTempQPortalUpdate]
    @strTableName [nvarchar](255)
AS
INSERT INTO [dbo].[tblTempQPortalUpdate] (strTableName)
VALUES (@strTableName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempQPortalUpdate]
    @lngPK [int],
    @strTableName [nvarchar](255)
AS
UPDATE [dbo].[tblTempQPortalUpdate]
SET strTableName = @strTableName
WHERE lngPKTempQPortalUpdate = @lngPK
GO
