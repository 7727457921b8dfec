-- tblReportImportAnomaly: the report import anomaly rows, with the procedures of clsDALReportImportAnomaly.

CREATE TABLE [dbo].[tblReportImportAnomaly](
    [lngPKReportImportAnomaly] [int] IDENTITY(1,1) NOT NULL,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportImportAnomaly] PRIMARY KEY ([lngPKReportImportAnomaly])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportImportAnomaly]
    @lngPK [int]
AS
SELECT lngPKReportImportAnomaly,
       lngFKUser
FROM [dbo].[tblReportImportAnomaly]
WHERE lngPKReportImportAnomaly = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportImportAnomaly]
AS
SELECT lngPKReportImportAnomaly,
       lngFKUser
FROM [dbo].[tblReportImportAnomaly]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportImportAnomaly]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportImportAnomaly]
WHERE lngPKReportImportAnomaly = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportImportAnomaly]
AS
DELETE FROM [dbo].[tblReportImportAnomaly]
GO

CREATE PROCEDURE [dbo].[spInsertReportImportAnomaly]
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblReportImportAnomaly] (lngFKUser)
VALUES (@lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportImportAnomaly]
    @lngPK [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblReportImportAnomaly]
SET lngFKUser = @lngFKUser
WHERE lngPKReportImportAnomaly = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportImportAnomalyByUser]
    @lngFK [int]
AS
SELECT lngPKReportImportAnomaly,
       lngFKUser
FROM [dbo].[tblReportImportAnomaly]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportImportAnomalyByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportImportAnomaly]
WHERE lngFKUser = @lngFK
GO
