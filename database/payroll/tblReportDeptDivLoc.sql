-- tblReportDeptDivLoc: the report dept div loc rows, with the procedures of clsDALReportDeptDivLoc.

CREATE TABLE [dbo].[tblReportDeptDivLoc](
    [lngPKReportDeptDivLoc] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKReport] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportDeptDivLoc] PRIMARY KEY ([lngPKReportDeptDivLoc])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportDeptDivLoc]
    @lngPK [int]
AS
SELECT lngPKReportDeptDivLoc,
       lngFKCompany,
       lngFKReport
FROM [dbo].[tblReportDeptDivLoc]
WHERE lngPKReportDeptDivLoc = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportDeptDivLoc]
AS
SELECT lngPKReportDeptDivLoc,
       lngFKCompany,
       lngFKReport
FROM [dbo].[tblReportDeptDivLoc]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportDeptDivLoc]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportDeptDivLoc]
WHERE lngPKReportDeptDivLoc = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportDeptDivLoc]
AS
DELETE FROM [dbo].[tblReportDeptDivLoc]
GO

CREATE PROCEDURE [dbo].[spInsertReportDeptDivLoc]
    @lngFKCompany [int],
    @lngFKReport [int]
AS
INSERT INTO [dbo].[tblReportDeptDivLoc] (lngFKCompany, lngFKReport)
VALUES (@lngFKCompany, @lngFKReport)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportDeptDivLoc]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKReport [int]
AS
UPDATE [dbo].[tblReportDeptDivLoc]
SET lngFKCompany = @lngFKCompany,
    lngFKReport = @lngFKReport
WHERE lngPKReportDeptDivLoc = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportDeptDivLocByCompany]
    @lngFK [int]
AS
SELECT lngPKReportDeptDivLoc,
       lngFKCompany,
       lngFKReport
FROM [dbo].[tblReportDeptDivLoc]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportDeptDivLocByReport]
    @lngFK [int]
AS
SELECT lngPKReportDeptDivLoc,
       lngFKCompany,
       lngFKReport
FROM [dbo].[tblReportDeptDivLoc]
WHERE lngFKReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportDeptDivLocByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportDeptDivLoc]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportDeptDivLocByReport]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportDeptDivLoc]
WHERE lngFKReport = @lngFK
GO
