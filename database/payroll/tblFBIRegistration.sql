-- tblFBIRegistration: the FBI registration rows, with the procedures of clsDALFBIRegistration.

CREATE TABLE [dbo].[tblFBIRegistration](
    [lngPKFBIRegistration] [int] IDENTITY(1,1) NOT NULL,
    [strAgentID] [nvarchar](255) NOT NULL DEFAULT '',
    [strAuthenicationValue] [nvarchar](255) NOT NULL DEFAULT '',
    [strSenderId] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKContact] [int] NOT NULL DEFAULT 0,
    [lngFKLUSender] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKFBIRegistration] PRIMARY KEY ([lngPKFBIRegistration])
)
GO

CREATE PROCEDURE [dbo].[spSelect1FBIRegistration]
    @lngPK [int]
AS
SELECT lngPKFBIRegistration,
       lngFKContact,
       lngFKLUSender
FROM [dbo].[tblFBIRegistration]
WHERE lngPKFBIRegistration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllFBIRegistration]
AS
SELECT lngPKFBIRegistration,
       lngFKContact,
       lngFKLUSender
FROM [dbo].[tblFBIRegistration]
GO

CREATE PROCEDURE [dbo].[spDelete1FBIRegistration]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblFBIRegistration]
WHERE lngPKFBIRegistration = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllFBIRegistration]
AS
DELETE FROM [dbo].[tblFBIRegistration]
GO

CREATE PROCEDURE [dbo].[spInsertFBIRegistration]
    @lngFKContact [int],
    @lngFKLUSender [int]
AS
INSERT INTO [dbo].[tblFBIRegistration] (lngFKContact, lngFKLUSender)
VALUES (@lngFKContact, @lngFKLUSender)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateFBIRegistration]
    @lngPK [int],
    @lngFKContact [int],
    @lngFKLUSender [int]
AS
UPDATE [dbo].[tblFBIRegistration]
SET lngFKContact = @lngFKContact,
    lngFKLUSender = @lngFKLUSender
WHERE lngPKFBIRegistration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForFBIRegistrationByContact]
    @lngFK [int]
AS
SELECT lngPKFBIRegistration,
       lngFKContact,
       lngFKLUSender
FROM [dbo].[tblFBIRegistration]
WHERE lngFKContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForFBIRegistrationByLUSender]
    @lngFK [int]
AS
SELECT lngPKFBIRegistration,
       lngFKContact,
       lngFKLUSender
FROM [dbo].[tblFBIRegistration]
WHERE lngFKLUSender = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForFBIRegistrationByContact]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblFBIRegistration]
WHERE lngFKContact = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForFBIRegistrationByLUSender]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblFBIRegistration]
WHERE lngFKLUSender = @lngFK
GO
