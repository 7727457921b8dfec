-- tblVariant: the variant rows, with the procedures of clsDALVariant.

CREATE TABLE [dbo].[tblVariant](
    [lngPKVariant] [int] IDENTITY(1,1) NOT NULL,
    [strApplicationTitle] [nvarchar](255) NOT NULL DEFAULT '',
    [lngVariantType] [int] NOT NULL DEFAULT 0,
    [blnEnableVPLink] [bit] NOT NULL DEFAULT 0,
    [strVPFileLocation] [nvarchar](255) NOT NULL DEFAULT '',
    [blnVPImportLocked] [bit] NOT NULL DEFAULT 0,
    [blnBatchImportLocked] [bit] NOT NULL DEFAULT 0,
    [strBatchLockedUser] [nvarchar](255) NOT NULL DEFAULT '',
    [strBatchPath] [nvarchar](255) NOT NULL DEFAULT '',
    [strImportFilePath] [nvarchar](255) NOT NULL DEFAULT '',
    [strPaySSFilePath] [nvarchar](255) NOT NULL DEFAULT '',
    [strCSVEmployeeImportPath] [nvarchar](255) NOT NULL DEFAULT '',
    [strCSVCompanyExportPath] [nvarchar](255) NOT NULL DEFAULT '',
    [strCompanyName] [nvarchar](255) NOT NULL DEFAULT '',
    [strTelephoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strRenewWebsite] [nvarchar](255) NOT NULL DEFAULT '',
    [strOrderformWebsite] [nvarchar](255) NOT NULL DEFAULT '',
    [strBulletinWebsite] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKVariant] PRIMARY KEY ([lngPKVariant])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Variant]
    @lngPK [int]
AS
SELECT lngPKVariant,
       lngVariantType
FROM [dbo].[tblVariant]
WHERE lngPKVariant = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllVariant]
AS
SELECT lngPKVariant,
       lngVariantType
FROM [dbo].[tblVariant]
GO

CREATE PROCEDURE [dbo].[spDelete1Variant]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblVariant]
WHERE lngPKVariant = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllVariant]
AS
DELETE FROM [dbo].[tblVariant]
GO

CREATE PROCEDURE [dbo].[spInsertVariant]
    @lngVariantType [int]
AS
INSERT INTO [dbo].[tblVariant] (lngVariantType)
VALUES (@lngVariantType)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateVariant]
    @lngPK [int],
    @lngVariantType [int]
AS
UPDATE [dbo].[tblVariant]
SET lngVariantType = @lngVariantType
WHERE lngPKVariant = @lngPK
GO
