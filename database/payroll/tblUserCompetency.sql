-- tblUserCompetency: the user competency rows, with the procedures of clsDALUserCompetency.

CREATE TABLE [dbo].[tblUserCompetency](
    [lngPKUserCompetency] [int] IDENTITY(1,1) NOT NULL,
    [lngFKActivityType] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKUserCompetency] PRIMARY KEY ([lngPKUserCompetency])
)
GO

CREATE PROCEDURE [dbo].[spSelect1UserCompetency]
    @lngPK [int]
AS
SELECT lngPKUserCompetency,
       lngFKActivityType,
       lngFKUser
FROM [dbo].[tblUserCompetency]
WHERE lngPKUserCompetency = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllUserCompetency]
AS
SELECT lngPKUserCompetency,
       lngFKActivityType,
       lngFKUser
FROM [dbo].[tblUserCompetency]
GO

CREATE PROCEDURE [dbo].[spDelete1UserCompetency]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblUserCompetency]
WHERE lngPKUserCompetency = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllUserCompetency]
AS
DELETE FROM [dbo].[tblUserCompetency]
GO

CREATE PROCEDURE [dbo].[spInsertUserCompetency]
    @lngFKActivityType [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblUserCompetency] (lngFKActivityType, lngFKUser)
VALUES (@lngFKActivityType, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateUserCompetency]
    @lngPK [int],
    @lngFKActivityType [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblUserCompetency]
SET lngFKActivityType = @lngFKActivityType,
    lngFKUser = @lngFKUser
WHERE lngPKUserCompetency = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserCompetencyByActivityType]
    @lngFK [int]
AS
SELECT lngPKUserCompetency,
       lngFKActivityType,
       lngFKUser
FROM [dbo].[tblUserCompetency]
WHERE lngFKActivityType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserCompetencyByUser]
    @lngFK [int]
AS
SELECT lngPKUserCompetency,
       lngFKActivityType,
       lngFKUser
FROM [dbo].[tblUserCompetency]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserCompetencyByActivityType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserCompetency]
WHERE lngFKActivityType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserCompetencyByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserCompetency]
WHERE lngFKUser = @lngFK
GO
