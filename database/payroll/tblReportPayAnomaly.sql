-- tblReportPayAnomaly: the report pay anomaly rows, with the procedures of clsDALReportPayAnomaly.

CREATE TABLE [dbo].[tblReportPayAnomaly](
    [lngPKReportPayAnomaly] [int] IDENTITY(1,1) NOT NULL,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportPayAnomaly] PRIMARY KEY ([lngPKReportPayAnomaly])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportPayAnomaly]
    @lngPK [int]
AS
SELECT lngPKReportPayAnomaly,
       lngFKUser
FROM [dbo].[tblReportPayAnomaly]
WHERE lngPKReportPayAnomaly = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportPayAnomaly]
AS
SELECT lngPKReportPayAnomaly,
       lngFKUser
FROM [dbo].[tblReportPayAnomaly]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportPayAnomaly]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportPayAnomaly]
WHERE lngPKReportPayAnomaly = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportPayAnomaly]
AS
DELETE FROM [dbo].[tblReportPayAnomaly]
GO

CREATE PROCEDURE [dbo].[spInsertReportPayAnomaly]
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblReportPayAnomaly] (lngFKUser)
VALUES (@lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportPayAnomaly]
    @lngPK [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblReportPayAnomaly]
SET lngFKUser = @lngFKUser
WHERE lngPKReportPayAnomaly = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportPayAnomalyByUser]
    @lngFK [int]
AS
SELECT lngPKReportPayAnomaly,
       lngFKUser
FROM [dbo].[tblReportPayAnomaly]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportPayAnomalyByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportPayAnomaly]
WHERE lngFKUser = @lngFK
GO
