-- tblLUBACSFileFormat: the LUBACS file format rows, with the procedures of clsDALLUBACSFileFormat.

CREATE TABLE [dbo].[tblLUBACSFileFormat](
    [lngPKLUBACSFileFormat] [int] IDENTITY(1,1) NOT NULL,
    [strBACSFileFormat] [nvarchar](255) NOT NULL DEFAULT '',
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUBACSFileFormat] PRIMARY KEY ([lngPKLUBACSFileFormat])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUBACSFileFormat]
    @lngPK [int]
AS
SELECT lngPKLUBACSFileFormat,
       strBACSFileFormat
FROM [dbo].[tblLUBACSFileFormat]
WHERE lngPKLUBACSFileFormat = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUBACSFileFormat]
AS
SELECT lngPKLUBACSFileFormat,
       strBACSFileFormat
FROM [dbo].[tblLUBACSFileFormat]
GO

CREATE PROCEDURE [dbo].[spDelete1LUBACSFileFormat]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUBACSFileFormat]
WHERE lngPKLUBACSFileFormat = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUBACSFileFormat]
AS
DELETE FROM [dbo].[tblLUBACSFileFormat]
GO

CREATE PROCEDURE [dbo].[spInsertLUBACSFileFormat]
    @strBACSFileFormat [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUBACSFileFormat] (strBACSFileFormat)
VALUES (@strBACSFileFormat)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUBACSFileFormat]
    @lngPK [int],
    @strBACSFileFormat [nvarchar](255)
AS
UPDATE [dbo].[tblLUBACSFileFormat]
SET strBACSFileFormat = @strBACSFileFormat
WHERE lngPKLUBACSFileFormat = @lngPK
GO
