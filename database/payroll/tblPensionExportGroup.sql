-- tblPensionExportGroup: the pension export group rows, with the procedures of clsDALPensionExportGroup.

CREATE TABLE [dbo].[tblPensionExportGroup](
    [lngPKPensionExportGroup] [int] IDENTITY(1,1) NOT NULL,
    [strRowGroup] [nvarchar](255) NOT NULL DEFAULT '',
    [strGroupName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPensionExportGroup] PRIMARY KEY ([lngPKPensionExportGroup])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionExportGroup]
    @lngPK [int]
AS
SELECT lngPKPensionExportGroup,
       strGroupName
FROM [dbo].[tblPensionExportGroup]
WHERE lngPKPensionExportGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionExportGroup]
AS
SELECT lngPKPensionExportGroup,
       strGroupName
FROM [dbo].[tblPensionExportGroup]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionExportGroup]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionExportGroup]
WHERE lngPKPensionExportGroup = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionExportGroup]
AS
DELETE FROM [dbo].[tblPensionExportGroup]
GO

CREATE PROCEDURE [dbo].[spInsertPensionExportGroup]
    @strGroupName [nvarchar](255)
AS
INSERT INTO [dbo].[tblPensionExportGroup] (strGroupName)
VALUES (@strGroupName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionExportGroup]
    @lngPK [int],
    @strGroupName [nvarchar](255)
AS
UPDATE [dbo].[tblPensionExportGroup]
SET strGroupName = @strGroupName
WHERE lngPKPensionExportGroup = @lngPK
GO
