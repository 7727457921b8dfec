-- tblSection: the section rows, with the procedures of clsDALSection.

CREATE TABLE [dbo].[tblSection](
    [lngPKSection] [int] IDENTITY(1,1) NOT NULL,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strSection] [nvarchar](255) NOT NULL DEFAULT '',
    [strSectionName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKSection] PRIMARY KEY ([lngPKSection])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Section]
    @lngPK [int]
AS
SELECT lngPKSection,
       strSectionName
FROM [dbo].[tblSection]
WHERE lngPKSection = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllSection]
AS
SELECT lngPKSection,
       strSectionName
FROM [dbo].[tblSection]
GO

CREATE PROCEDURE [dbo].[spDelete1Section]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblSection]
WHERE lngPKSection = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllSection]
AS
DELETE FROM [dbo].[tblSection]
GO

CREATE PROCEDURE [dbo].[spInsertSection]
    @strSectionName [nvarchar](255)
AS
INSERT INTO [dbo].[tblSection] (strSectionName)
VALUES (@strSectionName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateSection]
    @lngPK [int],
    @strSectionName [nvarchar](255)
AS
UPDATE [dbo].[tblSection]
SET strSectionName = @strSectionName
WHERE lngPKSection = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectSectionKeyFields]
AS
SELECT *
FROM (SELECT lngPKSection, strSectionName
    FROM [dbo].[tblSection]) AS vwSectionKeyFields
ORDER BY strSectionName
GO
