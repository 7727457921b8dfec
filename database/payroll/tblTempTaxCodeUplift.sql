-- tblTempTaxCodeUplift: the temp tax code uplift rows, with the procedures of clsDALTempTaxCodeUplift.

CREATE TABLE [dbo].[tblTempTaxCodeUplift](
    [lngPKTempTaxCodeUplift] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempTaxCodeUplift] PRIMARY KEY ([lngPKTempTaxCodeUplift])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempTaxCodeUplift]
    @lngPK [int]
AS
SELECT lngPKTempTaxCodeUplift,
       lngFKCompany
FROM [dbo].[tblTempTaxCodeUplift]
WHERE lngPKTempTaxCodeUplift = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempTaxCodeUplift]
AS
SELECT lngPKTempTaxCodeUplift,
       lngFKCompany
FROM [dbo].[tblTempTaxCodeUplift]
GO

CREATE PROCEDURE [dbo].[spDelete1TempTaxCodeUplift]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempTaxCodeUplift]
WHERE lngPKTempTaxCodeUplift = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempTaxCodeUplift]
AS
DELETE FROM [dbo].[tblTempTaxCodeUplift]
GO

CREATE PROCEDURE [dbo].[spInsertTempTaxCodeUplift]
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblTempTaxCodeUplift] (lngFKCompany)
VALUES (@lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempTaxCodeUplift]
    @lngPK [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblTempTaxCodeUplift]
SET lngFKCompany = @lngFKCompany
WHERE lngPKTempTaxCodeUplift = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempTaxCodeUpliftByCompany]
    @lngFK [int]
AS
SELECT lngPKTempTaxCodeUplift,
       lngFKCompany
FROM [dbo].[tblTempTaxCodeUplift]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempTaxCodeUpliftByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempTaxCodeUplift]
WHERE lngFKCompany = @lngFK
GO
