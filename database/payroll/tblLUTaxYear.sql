-- tblLUTaxYear: the LU tax year rows, with the procedures of clsDALLUTaxYear.

CREATE TABLE [dbo].[tblLUTaxYear](
    [lngPKLUTaxYear] [int] IDENTITY(1,1) NOT NULL,
    [strTaxYear] [nvarchar](255) NOT NULL DEFAULT '',
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUTaxYear] PRIMARY KEY ([lngPKLUTaxYear])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUTaxYear]
    @lngPK [int]
AS
SELECT lngPKLUTaxYear,
       strTaxYear
FROM [dbo].[tblLUTaxYear]
WHERE lngPKLUTaxYear = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUTaxYear]
AS
SELECT lngPKLUTaxYear,
       strTaxYear
FROM [dbo].[tblLUTaxYear]
GO

CREATE PROCEDURE [dbo].[spDelete1LUTaxYear]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUTaxYear]
WHERE lngPKLUTaxYear = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUTaxYear]
AS
DELETE FROM [dbo].[tblLUTaxYear]
GO

CREATE PROCEDURE [dbo].[spInsertLUTaxYear]
    @strTaxYear [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUTaxYear] (strTaxYear)
VALUES (@strTaxYear)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUTaxYear]
    @lngPK [int],
    @strTaxYear [nvarchar](255)
AS
UPDATE [dbo].[tblLUTaxYear]
SET strTaxYear = @strTaxYear
WHERE lngPKLUTaxYear = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromTaxYear]
    @strTaxYear [nvarchar](255)
AS
SELECT lngPKLUTaxYear,
       strTaxYear
FROM [dbo].[tblLUTaxYear]
WHERE strTaxYear = @strTaxYear
GO
