-- tblLUPensionSchemeType: the LU pension scheme type rows, with the procedures of clsDALLUPensionSchemeType.

CREATE TABLE [dbo].[tblLUPensionSchemeType](
    [lngPKLUPensionSchemeType] [int] IDENTITY(1,1) NOT NULL,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strPensionSchemeType] [nvarchar](255) NOT NULL DEFAULT '',
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    [blnMainPension] [bit] NOT NULL DEFAULT 0,
    [blnAdditionalPension] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUPensionSchemeType] PRIMARY KEY ([lngPKLUPensionSchemeType])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUPensionSchemeType]
    @lngPK [int]
AS
SELECT lngPKLUPensionSchemeType,
       strPensionSchemeType
FROM [dbo].[tblLUPensionSchemeType]
WHERE lngPKLUPensionSchemeType = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUPensionSchemeType]
AS
SELECT lngPKLUPensionSchemeType,
       strPensionSchemeType
FROM [dbo].[tblLUPensionSchemeType]
GO

CREATE PROCEDURE [dbo].[spDelete1LUPensionSchemeType]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUPensionSchemeType]
WHERE lngPKLUPensionSchemeType = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUPensionSchemeType]
AS
DELETE FROM [dbo].[tblLUPensionSchemeType]
GO

CREATE PROCEDURE [dbo].[spInsertLUPensionSchemeType]
    @strPensionSchemeType [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUPensionSchemeType] (strPensionSchemeType)
VALUES (@strPensionSchemeType)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUPensionSchemeType]
    @lngPK [int],
    @strPensionSchemeType [nvarchar](255)
AS
UPDATE [dbo].[tblLUPensionSchemeType]
SET strPensionSchemeType = @strPensionSchemeType
WHERE lngPKLUPensionSchemeType = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromPensionSchemeType]
    @strPensionSchemeType [nvarchar](255)
AS
SELECT lngPKLUPensionSchemeType,
       strPensionSchemeType
FROM [dbo].[tblLUPensionSchemeType]
WHERE strPensionSchemeType = @strPensionSchemeType
GO
