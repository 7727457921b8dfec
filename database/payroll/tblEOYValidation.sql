-- tblEOYValidation: the EOY validation rows, with the procedures of clsDALEOYValidation.

CREATE TABLE [dbo].[tblEOYValidation](
    [lngPKEOYValidation] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEOYValidation] PRIMARY KEY ([lngPKEOYValidation])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EOYValidation]
    @lngPK [int]
AS
SELECT lngPKEOYValidation,
       lngFKCompany
FROM [dbo].[tblEOYValidation]
WHERE lngPKEOYValidation = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEOYValidation]
AS
SELECT lngPKEOYValidation,
       lngFKCompany
FROM [dbo].[tblEOYValidation]
GO

CREATE PROCEDURE [dbo].[spDelete1EOYValidation]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEOYValidation]
WHERE lngPKEOYValidation = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEOYValidation]
AS
DELETE FROM [dbo].[tblEOYValidation]
GO

CREATE PROCEDURE [dbo].[spInsertEOYValidation]
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblEOYValidation] (lngFKCompany)
VALUES (@lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEOYValidation]
    @lngPK [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblEOYValidation]
SET lngFKCompany = @lngFKCompany
WHERE lngPKEOYValidation = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEOYValidationByCompany]
    @lngFK [int]
AS
SELECT lngPKEOYValidation,
       lngFKCompany
FROM [dbo].[tblEOYValidation]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEOYValidationByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEOYValidation]
WHERE lngFKCompany = @lngFK
GO
