-- tblUserReportPrinter: the user report printer rows, with the procedures of clsDALUserReportPrinter.

CREATE TABLE [dbo].[tblUserReportPrinter](
    [lngPKUserReportPrinter] [int] IDENTITY(1,1) NOT NULL,
    [lngDuplex] [int] NOT NULL DEFAULT 0,
    [lngPaperBin] [int] NOT NULL DEFAULT 0,
    [lngPaperSize] [int] NOT NULL DEFAULT 0,
    [lngFKPrinter] [int] NOT NULL DEFAULT 0,
    [lngFKReport] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKUserReportPrinter] PRIMARY KEY ([lngPKUserReportPrinter])
)
GO

CREATE PROCEDURE [dbo].[spSelect1UserReportPrinter]
    @lngPK [int]
AS
SELECT lngPKUserReportPrinter,
       lngFKPrinter,
       lngFKReport,
       lngFKUser
FROM [dbo].[tblUserReportPrinter]
WHERE lngPKUserReportPrinter = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllUserReportPrinter]
AS
SELECT lngPKUserReportPrinter,
       lngFKPrinter,
       lngFKReport,
       lngFKUser
FROM [dbo].[tblUserReportPrinter]
GO

CREATE PROCEDURE [dbo].[spDelete1UserReportPrinter]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblUserReportPrinter]
WHERE lngPKUserReportPrinter = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllUserReportPrinter]
AS
DELETE FROM [dbo].[tblUserReportPrinter]
GO

CREATE PROCEDURE [dbo].[spInsertUserReportPrinter]
    @lngFKPrinter [int],
    @lngFKReport [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblUserReportPrinter] (lngFKPrinter, lngFKReport, lngFKUser)
VALUES (@lngFKPrinter, @lngFKReport, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateUserReportPrinter]
    @lngPK [int],
    @lngFKPrinter [int],
    @lngFKReport [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblUserReportPrinter]
SET lngFKPrinter = @lngFKPrinter,
    lngFKReport = @lngFKReport,
    lngFKUser = @lngFKUser
WHERE lngPKUserReportPrinter = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserReportPrinterByPrinter]
    @lngFK [int]
AS
SELECT lngPKUserReportPrinter,
       lngFKPrinter,
       lngFKReport,
       lngFKUser
FROM [dbo].[tblUserReportPrinter]
WHERE lngFKPrinter = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserReportPrinterByReport]
    @lngFK [int]
AS
SELECT lngPKUserReportPrinter,
       lngFKPrinter,
       lngFKReport,
       lngFKUser
FROM [dbo].[tblUserReportPrinter]
WHERE lngFKReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserReportPrinterByUser]
    @lngFK [int]
AS
SELECT lngPKUserReportPrinter,
       lngFKPrinter,
       lngFKReport,
       lngFKUser
FROM [dbo].[tblUserReportPrinter]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserReportPrinterByPrinter]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserReportPrinter]
WHERE lngFKPrinter = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserReportPrinterByReport]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserReportPrinter]
WHERE lngFKReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForUserReportPrinterByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblUserReportPrinter]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForUserReportPrinterByReportandFKUser]
    @lngFKReport [int],
    @lngFKUser [int]
AS
SELECT lngPKUserReportPrinter,
       lngFKPrinter,
       lngFKReport,
       lngFKUser
FROM [dbo].[tblUserReportPrinter]
WHERE lngFKReport = @lngFKReport AND lngFKUser = @lngFKUser
GO
