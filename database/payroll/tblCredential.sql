-- tblCredential: the credential rows, with the procedures of clsDALCredential.

CREATE TABLE [dbo].[tblCredential](
    [lngPKCredential] [int] IDENTITY(1,1) NOT NULL,
    [strPassword] [nvarchar](255) NOT NULL DEFAULT '',
    [strUsername] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKCredential] PRIMARY KEY ([lngPKCredential])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Credential]
    @lngPK [int]
AS
SELECT lngPKCredential,
       strPassword,
       strUsername
FROM [dbo].[tblCredential]
WHERE lngPKCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCredential]
AS
SELECT lngPKCredential,
       strPassword,
       strUsername
FROM [dbo].[tblCredential]
GO

CREATE PROCEDURE [dbo].[spDelete1Credential]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCredential]
WHERE lngPKCredential = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCredential]
AS
DELETE FROM [dbo].[tblCredential]
GO

CREATE PROCEDURE [dbo].[spInsertCredential]
    @strPassword [nvarchar](255),
    @strUsername [nvarchar](255)
AS
INSERT INTO [dbo].[tblCredential] (strPassword, strUsername)
VALUES (@strPassword, @strUsername)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCredential]
    @lngPK [int],
    @strPassword [nvarchar](255),
    @strUsername [nvarchar](255)
AS
UPDATE [dbo].[tblCredential]
SET strPassword = @strPassword,
    strUsername = @strUsername
WHERE lngPKCredential = @lngPK
GO
