-- tblReportEPSPayrollStatus: the report EPS payroll status rows, with the procedures of clsDALReportEPSPayrollStatus.

CREATE TABLE [dbo].[tblReportEPSPayrollStatus](
    [lngPKReportEPSPayrollStatus] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportEPSPayrollStatus] PRIMARY KEY ([lngPKReportEPSPayrollStatus])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportEPSPayrollStatus]
    @lngPK [int]
AS
SELECT lngPKReportEPSPayrollStatus,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportEPSPayrollStatus]
WHERE lngPKReportEPSPayrollStatus = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportEPSPayrollStatus]
AS
SELECT lngPKReportEPSPayrollStatus,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportEPSPayrollStatus]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportEPSPayrollStatus]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportEPSPayrollStatus]
WHERE lngPKReportEPSPayrollStatus = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportEPSPayrollStatus]
AS
DELETE FROM [dbo].[tblReportEPSPayrollStatus]
GO

CREATE PROCEDURE [dbo].[spInsertReportEPSPayrollStatus]
    @lngFKCompany [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblReportEPSPayrollStatus] (lngFKCompany, lngFKUser)
VALUES (@lngFKCompany, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportEPSPayrollStatus]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblReportEPSPayrollStatus]
SET lngFKCompany = @lngFKCompany,
    lngFKUser = @lngFKUser
WHERE lngPKReportEPSPayrollStatus = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportEPSPayrollStatusByCompany]
    @lngFK [int]
AS
SELECT lngPKReportEPSPayrollStatus,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportEPSPayrollStatus]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportEPSPayrollStatusByUser]
    @lngFK [int]
AS
SELECT lngPKReportEPSPayrollStatus,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportEPSPayrollStatus]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportEPSPayrollStatusByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportEPSPayrollStatus]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportEPSPayrollStatusByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportEPSPayrollStatus]
WHERE lngFKUser = @lngFK
GO
