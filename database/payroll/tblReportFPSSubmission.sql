-- tblReportFPSSubmission: the report FPS submission rows, with the procedures of clsDALReportFPSSubmission.

CREATE TABLE [dbo].[tblReportFPSSubmission](
    [lngPKReportFPSSubmission] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKReportFPSSubmission] PRIMARY KEY ([lngPKReportFPSSubmission])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportFPSSubmission]
    @lngPK [int]
AS
SELECT lngPKReportFPSSubmission,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportFPSSubmission]
WHERE lngPKReportFPSSubmission = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportFPSSubmission]
AS
SELECT lngPKReportFPSSubmission,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportFPSSubmission]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportFPSSubmission]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportFPSSubmission]
WHERE lngPKReportFPSSubmission = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportFPSSubmission]
AS
DELETE FROM [dbo].[tblReportFPSSubmission]
GO

CREATE PROCEDURE [dbo].[spInsertReportFPSSubmission]
    @lngFKCompany [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblReportFPSSubmission] (lngFKCompany, lngFKUser)
VALUES (@lngFKCompany, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportFPSSubmission]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblReportFPSSubmission]
SET lngFKCompany = @lngFKCompany,
    lngFKUser = @lngFKUser
WHERE lngPKReportFPSSubmission = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportFPSSubmissionByCompany]
    @lngFK [int]
AS
SELECT lngPKReportFPSSubmission,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportFPSSubmission]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportFPSSubmissionByUser]
    @lngFK [int]
AS
SELECT lngPKReportFPSSubmission,
       lngFKCompany,
       lngFKUser
FROM [dbo].[tblReportFPSSubmission]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportFPSSubmissionByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportFPSSubmission]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportFPSSubmissionByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReportFPSSubmission]
WHERE lngFKUser = @lngFK
GO
