-- tblPensionExportField: the pension export field rows, with the procedures of clsDALPensionExportField.

CREATE TABLE [dbo].[tblPensionExportField](
    [lngPKPensionExportField] [int] IDENTITY(1,1) NOT NULL,
    [strFieldDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strFieldname] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPensionExportField] PRIMARY KEY ([lngPKPensionExportField])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionExportField]
    @lngPK [int]
AS
SELECT lngPKPensionExportField,
       strFieldname
FROM [dbo].[tblPensionExportField]
WHERE lngPKPensionExportField = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionExportField]
AS
SELECT lngPKPensionExportField,
       strFieldname
FROM [dbo].[tblPensionExportField]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionExportField]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionExportField]
WHERE lngPKPensionExportField = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionExportField]
AS
DELETE FROM [dbo].[tblPensionExportField]
GO

CREATE PROCEDURE [dbo].[spInsertPensionExportField]
    @strFieldname [nvarchar](255)
AS
INSERT INTO [dbo].[tblPensionExportField] (strFieldname)
VALUES (@strFieldname)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionExportField]
    @lngPK [int],
    @strFieldname [nvarchar](255)
AS
UPDATE [dbo].[tblPensionExportField]
SET strFieldname = @strFieldname
WHERE lngPKPensionExportField = @lngPK
GO
