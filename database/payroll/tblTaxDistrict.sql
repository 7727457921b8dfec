-- tblTaxDistrict: the tax district rows, with the procedures of clsDALTaxDistrict.

CREATE TABLE [dbo].[tblTaxDistrict](
    [lngPKTaxDistrict] [int] IDENTITY(1,1) NOT NULL,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strTaxDistrict] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTaxDistrict] PRIMARY KEY ([lngPKTaxDistrict])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TaxDistrict]
    @lngPK [int]
AS
SELECT lngPKTaxDistrict,
       strTaxDistrict
FROM [dbo].[tblTaxDistrict]
WHERE lngPKTaxDistrict = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTaxDistrict]
AS
SELECT lngPKTaxDistrict,
       strTaxDistrict
FROM [dbo].[tblTaxDistrict]
GO

CREATE PROCEDURE [dbo].[spDelete1TaxDistrict]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTaxDistrict]
WHERE lngPKTaxDistrict = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTaxDistrict]
AS
DELETE FROM [dbo].[tblTaxDistrict]
GO

CREATE PROCEDURE [dbo].[spInsertTaxDistrict]
    @strTaxDistrict [nvarchar](255)
AS
INSERT INTO [dbo].[tblTaxDistrict] (strTaxDistrict)
VALUES (@strTaxDistrict)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTaxDistrict]
    @lngPK [int],
    @strTaxDistrict [nvarchar](255)
AS
UPDATE [dbo].[tblTaxDistrict]
SET strTaxDistrict = @strTaxDistrict
WHERE lngPKTaxDistrict = @lngPK
GO
