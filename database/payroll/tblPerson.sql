-- tblPerson: the person rows, with the procedures of clsDALPerson.

CREATE TABLE [dbo].[tblPerson](
    [lngPKPerson] [int] IDENTITY(1,1) NOT NULL,
    [lngFKLUCompany] [int] NOT NULL DEFAULT 0,
    [lngFKLUTitle] [int] NOT NULL DEFAULT 0,
    [lngenmContactType] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPerson] PRIMARY KEY ([lngPKPerson])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Person]
    @lngPK [int]
AS
SELECT lngPKPerson,
       lngFKLUCompany,
       lngFKLUTitle,
       lngenmContactType
FROM [dbo].[tblPerson]
WHERE lngPKPerson = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPerson]
AS
SELECT lngPKPerson,
       lngFKLUCompany,
       lngFKLUTitle,
       lngenmContactType
FROM [dbo].[tblPerson]
GO

CREATE PROCEDURE [dbo].[spDelete1Person]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPerson]
WHERE lngPKPerson = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPerson]
AS
DELETE FROM [dbo].[tblPerson]
GO

CREATE PROCEDURE [dbo].[spInsertPerson]
    @lngFKLUCompany [int],
    @lngFKLUTitle [int],
    @lngenmContactType [int]
AS
INSERT INTO [dbo].[tblPerson] (lngFKLUCompany, lngFKLUTitle, lngenmContactType)
VALUES (@lngFKLUCompany, @lngFKLUTitle, @lngenmContactType)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePerson]
    @lngPK [int],
    @lngFKLUCompany [int],
    @lngFKLUTitle [int],
    @lngenmContactType [int]
AS
UPDATE [dbo].[tblPerson]
SET lngFKLUCompany = @lngFKLUCompany,
    lngFKLUTitle = @lngFKLUTitle,
    lngenmContactType = @lngenmContactType
WHERE lngPKPerson = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPersonByLUCompany]
    @lngFK [int]
AS
SELECT lngPKPerson,
       lngFKLUCompany,
       lngFKLUTitle,
       lngenmContactType
FROM [dbo].[tblPerson]
WHERE lngFKLUCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPersonByLUTitle]
    @lngFK [int]
AS
SELECT lngPKPerson,
       lngFKLUCompany,
       lngFKLUTitle,
       lngenmContactType
FROM [dbo].[tblPerson]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectPersonForCompanyByContactType]
    @lngenmContactType [int],
    @lngFKCompany [int]
AS
SELECT p.lngPKPerson,
       p.lngFKLUCompany,
       p.lngFKLUTitle,
       p.lngenmContactType
FROM [dbo].[tblPerson] p
WHERE p.lngFKLUCompany = @lngFKCompany
    AND EXISTS (SELECT 1 FROM [dbo].[tblContactType] c
                WHERE c.lngFKContact = p.lngPKPerson AND c.lngenmContactType = @lngenmContactType)
GO
