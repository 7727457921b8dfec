-- tblCompanyActivity: the company activity rows, with the procedures of clsDALCompanyActivity.

CREATE TABLE [dbo].[tblCompanyActivity](
    [lngPKCompanyActivity] [int] IDENTITY(1,1) NOT NULL,
    [lngFKActivity] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyActivity] PRIMARY KEY ([lngPKCompanyActivity])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyActivity]
    @lngPK [int]
AS
SELECT lngPKCompanyActivity,
       lngFKActivity,
       lngFKCompany
FROM [dbo].[tblCompanyActivity]
WHERE lngPKCompanyActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyActivity]
AS
SELECT lngPKCompanyActivity,
       lngFKActivity,
       lngFKCompany
FROM [dbo].[tblCompanyActivity]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyActivity]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyActivity]
WHERE lngPKCompanyActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyActivity]
AS
DELETE FROM [dbo].[tblCompanyActivity]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyActivity]
    @lngFKActivity [int],
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblCompanyActivity] (lngFKActivity, lngFKCompany)
VALUES (@lngFKActivity, @lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyActivity]
    @lngPK [int],
    @lngFKActivity [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblCompanyActivity]
SET lngFKActivity = @lngFKActivity,
    lngFKCompany = @lngFKCompany
WHERE lngPKCompanyActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyActivityByActivity]
    @lngFK [int]
AS
SELECT lngPKCompanyActivity,
       lngFKActivity,
       lngFKCompany
FROM [dbo].[tblCompanyActivity]
WHERE lngFKActivity = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyActivityByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyActivity,
       lngFKActivity,
       lngFKCompany
FROM [dbo].[tblCompanyActivity]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyActivityByActivity]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyActivity]
WHERE lngFKActivity = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyActivityByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyActivity]
WHERE lngFKCompany = @lngFK
GO
