-- tblLUTitle: the LU title rows, with the procedures of clsDALLUTitle.

CREATE TABLE [dbo].[tblLUTitle](
    [lngPKLUTitle] [int] IDENTITY(1,1) NOT NULL,
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [strTitle] [nvarchar](255) NOT NULL DEFAULT '',
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    [lngGender] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUTitle] PRIMARY KEY ([lngPKLUTitle])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUTitle]
    @lngPK [int]
AS
SELECT lngPKLUTitle,
       strTitle
FROM [dbo].[tblLUTitle]
WHERE lngPKLUTitle = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUTitle]
AS
SELECT lngPKLUTitle,
       strTitle
FROM [dbo].[tblLUTitle]
GO

CREATE PROCEDURE [dbo].[spDelete1LUTitle]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUTitle]
WHERE lngPKLUTitle = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUTitle]
AS
DELETE FROM [dbo].[tblLUTitle]
GO

CREATE PROCEDURE [dbo].[spInsertLUTitle]
    @strTitle [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUTitle] (strTitle)
VALUES (@strTitle)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUTitle]
    @lngPK [int],
    @strTitle [nvarchar](255)
AS
UPDATE [dbo].[tblLUTitle]
SET strTitle = @strTitle
WHERE lngPKLUTitle = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromTitle]
    @strTitle [nvarchar](255)
AS
SELECT lngPKLUTitle,
       strTitle
FROM [dbo].[tblLUTitle]
WHERE strTitle = @strTitle
GO
