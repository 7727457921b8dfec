-- tblContactType: the contact type rows, with the procedures of clsDALContactType.

CREATE TABLE [dbo].[tblContactType](
    [lngPKContactType] [int] IDENTITY(1,1) NOT NULL,
    [lngFKContact] [int] NOT NULL DEFAULT 0,
    [lngenmContactType] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKContactType] PRIMARY KEY ([lngPKContactType])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ContactType]
    @lngPK [int]
AS
SELECT lngPKContactType,
       lngFKContact,
       lngenmContactType
FROM [dbo].[tblContactType]
WHERE lngPKContactType = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllContactType]
AS
SELECT lngPKContactType,
       lngFKContact,
       lngenmContactType
FROM [dbo].[tblContactType]
GO

CREATE PROCEDURE [dbo].[spDelete1ContactType]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblContactType]
WHERE lngPKContactType = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllContactType]
AS
DELETE FROM [dbo].[tblContactType]
GO

CREATE PROCEDURE [dbo].[spInsertContactType]
    @lngFKContact [int],
    @lngenmContactType [int]
AS
INSERT INTO [dbo].[tblContactType] (lngFKContact, lngenmContactType)
VALUES (@lngFKContact, @lngenmContactType)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateContactType]
    @lngPK [int],
    @lngFKContact [int],
    @lngenmContactType [int]
AS
UPDATE [dbo].[tblContactType]
SET lngFKContact = @lngFKContact,
    lngenmContactType = @lngenmContactType
WHERE lngPKContactType = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForContactTypeByContact]
    @lngFK [int]
AS
SELECT lngPKContactType,
       lngFKContact,
       lngenmContactType
FROM [dbo].[tblContactType]
WHERE lngFKContact = @lngFK
GO
