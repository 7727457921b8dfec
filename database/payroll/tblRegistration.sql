-- tblRegistration: the registration rows, with the procedures of clsDALRegistration.

CREATE TABLE [dbo].[tblRegistration](
    [lngPKRegistration] [int] IDENTITY(1,1) NOT NULL,
    [dtmLicenseExpiryDate] [datetime] NOT NULL DEFAULT '19000101',
    [strRegistrationCompany] [nvarchar](255) NOT NULL DEFAULT '',
    [strRegistrationPINGroup1] [nvarchar](255) NOT NULL DEFAULT '',
    [strRegistrationPINGroup2] [nvarchar](255) NOT NULL DEFAULT '',
    [strRegistrationPINGroup3] [nvarchar](255) NOT NULL DEFAULT '',
    [strRegistrationPINGroup4] [nvarchar](255) NOT NULL DEFAULT '',
    [strRegistrationName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKRegistration] PRIMARY KEY ([lngPKRegistration])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Registration]
    @lngPK [int]
AS
SELECT lngPKRegistration,
       strRegistrationName
FROM [dbo].[tblRegistration]
WHERE lngPKRegistration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllRegistration]
AS
SELECT lngPKRegistration,
       strRegistrationName
FROM [dbo].[tblRegistration]
GO

CREATE PROCEDURE [dbo].[spDelete1Registration]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblRegistration]
WHERE lngPKRegistration = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllRegistration]
AS
DELETE FROM [dbo].[tblRegistration]
GO

CREATE PROCEDURE [dbo].[spInsertRegistration]
    @strRegistrationName [nvarchar](255)
AS
INSERT INTO [dbo].[tblRegistration] (strRegistrationName)
VALUES (@strRegistrationName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateRegistration]
    @lngPK [int],
    @strRegistrationName [nvarchar](255)
AS
UPDATE [dbo].[tblRegistration]
SET strRegistrationName = @strRegistrationName
WHERE lngPKRegistration = @lngPK
GO
