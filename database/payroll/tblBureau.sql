-- tblBureau: the bureau rows, with the procedures of clsDALBureau.

CREATE TABLE [dbo].[tblBureau](
    [lngPKBureau] [int] IDENTITY(1,1) NOT NULL,
    [strBureauName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKBureau] PRIMARY KEY ([lngPKBureau])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Bureau]
    @lngPK [int]
AS
SELECT lngPKBureau,
       strBureauName
FROM [dbo].[tblBureau]
WHERE lngPKBureau = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllBureau]
AS
SELECT lngPKBureau,
       strBureauName
FROM [dbo].[tblBureau]
GO

CREATE PROCEDURE [dbo].[spDelete1Bureau]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblBureau]
WHERE lngPKBureau = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllBureau]
AS
DELETE FROM [dbo].[tblBureau]
GO

CREATE PROCEDURE [dbo].[spInsertBureau]
    @strBureauName [nvarchar](255)
AS
INSERT INTO [dbo].[tblBureau] (strBureauName)
VALUES (@strBureauName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateBureau]
    @lngPK [int],
    @strBureauName [nvarchar](255)
AS
UPDATE [dbo].[tblBureau]
SET strBureauName = @strBureauName
WHERE lngPKBureau = @lngPK
GO
