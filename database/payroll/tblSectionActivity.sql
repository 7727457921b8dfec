-- tblSectionActivity: the section activity rows, with the procedures of clsDALSectionActivity.

CREATE TABLE [dbo].[tblSectionActivity](
    [lngPKSectionActivity] [int] IDENTITY(1,1) NOT NULL,
    [lngFKActivity] [int] NOT NULL DEFAULT 0,
    [lngFKSection] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKSectionActivity] PRIMARY KEY ([lngPKSectionActivity])
)
GO

CREATE PROCEDURE [dbo].[spSelect1SectionActivity]
    @lngPK [int]
AS
SELECT lngPKSectionActivity,
       lngFKActivity,
       lngFKSection
FROM [dbo].[tblSectionActivity]
WHERE lngPKSectionActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllSectionActivity]
AS
SELECT lngPKSectionActivity,
       lngFKActivity,
       lngFKSection
FROM [dbo].[tblSectionActivity]
GO

CREATE PROCEDURE [dbo].[spDelete1SectionActivity]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblSectionActivity]
WHERE lngPKSectionActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllSectionActivity]
AS
DELETE FROM [dbo].[tblSectionActivity]
GO

CREATE PROCEDURE [dbo].[spInsertSectionActivity]
    @lngFKActivity [int],
    @lngFKSection [int]
AS
INSERT INTO [dbo].[tblSectionActivity] (lngFKActivity, lngFKSection)
VALUES (@lngFKActivity, @lngFKSection)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateSectionActivity]
    @lngPK [int],
    @lngFKActivity [int],
    @lngFKSection [int]
AS
UPDATE [dbo].[tblSectionActivity]
SET lngFKActivity = @lngFKActivity,
    lngFKSection = @lngFKSection
WHERE lngPKSectionActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForSectionActivityByActivity]
    @lngFK [int]
AS
SELECT lngPKSectionActivity,
       lngFKActivity,
       lngFKSection
FROM [dbo].[tblSectionActivity]
WHERE lngFKActivity = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForSectionActivityBySection]
    @lngFK [int]
AS
SELECT lngPKSectionActivity,
       lngFKActivity,
       lngFKSection
FROM [dbo].[tblSectionActivity]
WHERE lngFKSection = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForSectionActivityByActivity]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblSectionActivity]
WHERE lngFKActivity = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForSectionActivityBySection]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblSectionActivity]
WHERE lngFKSection = @lngFK
GO
