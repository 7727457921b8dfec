-- tblTempCompany: the temp company rows, with the procedures of clsDALTempCompany.

CREATE TABLE [dbo].[tblTempCompany](
    [lngPKTempCompany] [int] IDENTITY(1,1) NOT NULL,
    [strCompanyName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTempCompany] PRIMARY KEY ([lngPKTempCompany])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempCompany]
    @lngPK [int]
AS
SELECT lngPKTempCompany,
       strCompanyName
FROM [dbo].[tblTempCompany]
WHERE lngPKTempCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempCompany]
AS
SELECT lngPKTempCompany,
       strCompanyName
FROM [dbo].[tblTempCompany]
GO

CREATE PROCEDURE [dbo].[spDelete1TempCompany]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempCompany]
WHERE lngPKTempCompany = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempCompany]
AS
DELETE FROM [dbo].[tblTempCompany]
GO

CREATE PROCEDURE [dbo].[spInsertTempCompany]
    @strCompanyName [nvarchar](255)
AS
INSERT INTO [dbo].[tblTempCompany] (strCompanyName)
VALUES (@strCompanyName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempCompany]
    @lngPK [int],
    @strCompanyName [nvarchar](255)
AS
UPDATE [dbo].[tblTempCompany]
SET strCompanyName = @strCompanyName
WHERE lngPKTempCompany = @lngPK
GO
