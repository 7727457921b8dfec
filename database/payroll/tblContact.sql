-- tblContact: the contact rows, with the procedures of clsDALContact.

CREATE TABLE [dbo].[tblContact](
    [lngPKContact] [int] IDENTITY(1,1) NOT NULL,
    [strEmail] [nvarchar](255) NOT NULL DEFAULT '',
    [strFaxNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strForename] [nvarchar](255) NOT NULL DEFAULT '',
    [strSurname] [nvarchar](255) NOT NULL DEFAULT '',
    [strTelephoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKLUTitle] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKContact] PRIMARY KEY ([lngPKContact])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Contact]
    @lngPK [int]
AS
SELECT lngPKContact,
       lngFKLUTitle
FROM [dbo].[tblContact]
WHERE lngPKContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllContact]
AS
SELECT lngPKContact,
       lngFKLUTitle
FROM [dbo].[tblContact]
GO

CREATE PROCEDURE [dbo].[spDelete1Contact]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblContact]
WHERE lngPKContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllContact]
AS
DELETE FROM [dbo].[tblContact]
GO

CREATE PROCEDURE [dbo].[spInsertContact]
    @lngFKLUTitle [int]
AS
INSERT INTO [dbo].[tblContact] (lngFKLUTitle)
VALUES (@lngFKLUTitle)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateContact]
    @lngPK [int],
    @lngFKLUTitle [int]
AS
UPDATE [dbo].[tblContact]
SET lngFKLUTitle = @lngFKLUTitle
WHERE lngPKContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForContactByLUTitle]
    @lngFK [int]
AS
SELECT lngPKContact,
       lngFKLUTitle
FROM [dbo].[tblContact]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForContactByLUTitle]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblContact]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectBureaus]
AS
SELECT lngPKContact,
       lngFKLUTitle
FROM [dbo].[tblContact]
WHERE lngPKContact IN (SELECT lngFKContactBureau FROM [dbo].[tblCompany])
GO
