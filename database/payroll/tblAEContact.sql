-- tblAEContact: the AE contact rows, with the procedures of clsDALAEContact.

CREATE TABLE [dbo].[tblAEContact](
    [lngPKAEContact] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKLUTitle] [int] NOT NULL DEFAULT 0,
    [lngContactType] [int] NOT NULL DEFAULT 0,
    [lngWPKAEContact] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [strAddress1] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress2] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress3] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress4] [nvarchar](255) NOT NULL DEFAULT '',
    [strCompanyName] [nvarchar](255) NOT NULL DEFAULT '',
    [strCountry] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmail] [nvarchar](255) NOT NULL DEFAULT '',
    [strForename] [nvarchar](255) NOT NULL DEFAULT '',
    [strPostcode] [nvarchar](255) NOT NULL DEFAULT '',
    [strSurname] [nvarchar](255) NOT NULL DEFAULT '',
    [strTelephoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKAEContact] PRIMARY KEY ([lngPKAEContact])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AEContact]
    @lngPK [int]
AS
SELECT lngPKAEContact,
       lngFKCompany,
       lngFKLUTitle,
       lngContactType,
       lngWPKAEContact,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCompanyName,
       strCountry,
       strEmail,
       strForename,
       strPostcode,
       strSurname,
       strTelephoneNumber
FROM [dbo].[tblAEContact]
WHERE lngPKAEContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAEContact]
AS
SELECT lngPKAEContact,
       lngFKCompany,
       lngFKLUTitle,
       lngContactType,
       lngWPKAEContact,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCompanyName,
       strCountry,
       strEmail,
       strForename,
       strPostcode,
       strSurname,
       strTelephoneNumber
FROM [dbo].[tblAEContact]
GO

CREATE PROCEDURE [dbo].[spDelete1AEContact]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAEContact]
WHERE lngPKAEContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAEContact]
AS
DELETE FROM [dbo].[tblAEContact]
GO

CREATE PROCEDURE [dbo].[spInsertAEContact]
    @lngFKCompany [int],
    @lngFKLUTitle [int],
    @lngContactType [int],
    @lngWPKAEContact [int],
    @lngenmPortalRowStatus [int],
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strCompanyName [nvarchar](255),
    @strCountry [nvarchar](255),
    @strEmail [nvarchar](255),
    @strForename [nvarchar](255),
    @strPostcode [nvarchar](255),
    @strSurname [nvarchar](255),
    @strTelephoneNumber [nvarchar](255)
AS
INSERT INTO [dbo].[tblAEContact] (lngFKCompany, lngFKLUTitle, lngContactType, lngWPKAEContact, lngenmPortalRowStatus, strAddress1, strAddress2, strAddress3, strAddress4, strCompanyName, strCountry, strEmail, strForename, strPostcode, strSurname, strTelephoneNumber)
VALUES (@lngFKCompany, @lngFKLUTitle, @lngContactType, @lngWPKAEContact, @lngenmPortalRowStatus, @strAddress1, @strAddress2, @strAddress3, @strAddress4, @strCompanyName, @strCountry, @strEmail, @strForename, @strPostcode, @strSurname, @strTelephoneNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAEContact]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKLUTitle [int],
    @lngContactType [int],
    @lngWPKAEContact [int],
    @lngenmPortalRowStatus [int],
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strCompanyName [nvarchar](255),
    @strCountry [nvarchar](255),
    @strEmail [nvarchar](255),
    @strForename [nvarchar](255),
    @strPostcode [nvarchar](255),
    @strSurname [nvarchar](255),
    @strTelephoneNumber [nvarchar](255)
AS
UPDATE [dbo].[tblAEContact]
SET lngFKCompany = @lngFKCompany,
    lngFKLUTitle = @lngFKLUTitle,
    lngContactType = @lngContactType,
    lngWPKAEContact = @lngWPKAEContact,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    strAddress1 = @strAddress1,
    strAddress2 = @strAddress2,
    strAddress3 = @strAddress3,
    strAddress4 = @strAddress4,
    strCompanyName = @strCompanyName,
    strCountry = @strCountry,
    strEmail = @strEmail,
    strForename = @strForename,
    strPostcode = @strPostcode,
    strSurname = @strSurname,
    strTelephoneNumber = @strTelephoneNumber
WHERE lngPKAEContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAEContactByCompany]
    @lngFK [int]
AS
SELECT lngPKAEContact,
       lngFKCompany,
       lngFKLUTitle,
       lngContactType,
       lngWPKAEContact,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCompanyName,
       strCountry,
       strEmail,
       strForename,
       strPostcode,
       strSurname,
       strTelephoneNumber
FROM [dbo].[tblAEContact]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAEContactByLUTitle]
    @lngFK [int]
AS
SELECT lngPKAEContact,
       lngFKCompany,
       lngFKLUTitle,
       lngContactType,
       lngWPKAEContact,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCompanyName,
       strCountry,
       strEmail,
       strForename,
       strPostcode,
       strSurname,
       strTelephoneNumber
FROM [dbo].[tblAEContact]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAEContactByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAEContact]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAEContactByLUTitle]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAEContact]
WHERE lngFKLUTitle = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalAEContact]
    @lngPK [int]
AS
SELECT lngPKAEContact,
       lngContactType,
       lngFKCompany,
       lngFKLUTitle,
       lngWPKAEContact,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCompanyName,
       strCountry,
       strEmail,
       strForename,
       strPostcode,
       strSurname,
       strTelephoneNumber
FROM (SELECT *
    FROM [dbo].[tblAEContact]) AS vwPortalAEContact
WHERE lngPKAEContact = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalAEContactAll]
AS
SELECT lngPKAEContact,
       lngContactType,
       lngFKCompany,
       lngFKLUTitle,
       lngWPKAEContact,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strCompanyName,
       strCountry,
       strEmail,
       strForename,
       strPostcode,
       strSurname,
       strTelephoneNumber
FROM (SELECT *
    FROM [dbo].[tblAEContact]) AS vwPortalAEContact
GO
