-- tblReportMessageLink: the report message link rows, with the procedures of clsDALReportMessageLink.

CREATE TABLE [dbo].[tblReportMessageLink](
    [lngPKReportMessageLink] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportMessageLink] PRIMARY KEY ([lngPKReportMessageLink])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportMessageLink]
    @lngPK [int]
AS
SELECT lngPKReportMessageLink,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblReportMessageLink]
WHERE lngPKReportMessageLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportMessageLink]
AS
SELECT lngPKReportMessageLink,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblReportMessageLink]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportMessageLink]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportMessageLink]
WHERE lngPKReportMessageLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportMessageLink]
AS
DELETE FROM [dbo].[tblReportMessageLink]
GO

CREATE PROCEDURE [dbo].[spInsertReportMessageLink]
    @lngFKCompany [int],
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblReportMessageLink] (lngFKCompany, lngFKEmployee, lngFKUser)
VALUES (@lngFKCompany, @lngFKEmployee, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportMessageLink]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKEmployee [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblReportMessageLink]
SET lngFKCompany = @lngFKCompany,
    lngFKEmployee = @lngFKEmployee,
    lngFKUser = @lngFKUser
WHERE lngPKReportMessageLink = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportMessageLinkByCompany]
    @lngFK [int]
AS
SELECT lngPKReportMessageLink,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblReportMessageLink]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportMessageLinkByEmployee]
    @lngFK [int]
AS
SELECT lngPKReportMessageLink,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblReportMessageLink]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportMessageLinkByUser]
    @lngFK [int]
AS
SELECT lngPKReportMessageLink,
       lngFKCompany,
       lngFKEmployee,
       lngFKUser
FROM [dbo].[tblReportMessageLink]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportMessageLinkByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportMessageLink]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportMessageLinkByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportMessageLink]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportMessageLinkByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportMessageLink]
WHERE lngFKUser = @lngFK
GO
