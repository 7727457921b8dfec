-- tblReport: the report rows, with the procedures of clsDALReport.

CREATE TABLE [dbo].[tblReport](
    [lngPKReport] [int] IDENTITY(1,1) NOT NULL,
    [blnPayslipReport] [bit] NOT NULL DEFAULT 0,
    [lngFKReportMessage] [int] NOT NULL DEFAULT 0,
    [lngReportNumber] [int] NOT NULL DEFAULT 0,
    [strReportName] [nvarchar](255) NOT NULL DEFAULT '',
    [blnUserDefinableOffsets] [bit] NOT NULL DEFAULT 0,
    [strPrinterName] [nvarchar](255) NOT NULL DEFAULT '',
    [lngPaperSize] [int] NOT NULL DEFAULT 0,
    [lngPaperBin] [int] NOT NULL DEFAULT 0,
    [lngDuplex] [int] NOT NULL DEFAULT 0,
    [lngEnumReportEngine] [int] NOT NULL DEFAULT 0,
    [lngEnumReportType] [int] NOT NULL DEFAULT 0,
    [blnAutomatedReport] [bit] NOT NULL DEFAULT 0,
    [lngenmReportCategory] [int] NOT NULL DEFAULT 0,
    [strReportFileName] [nvarchar](100) NOT NULL DEFAULT '',
    [strQueryName] [nvarchar](100) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKReport] PRIMARY KEY ([lngPKReport])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Report]
    @lngPK [int]
AS
SELECT lngPKReport,
       lngFKReportMessage,
       lngReportNumber,
       strReportName
FROM [dbo].[tblReport]
WHERE lngPKReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReport]
AS
SELECT lngPKReport,
       lngFKReportMessage,
       lngReportNumber,
       strReportName
FROM [dbo].[tblReport]
GO

CREATE PROCEDURE [dbo].[spDelete1Report]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReport]
WHERE lngPKReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReport]
AS
DELETE FROM [dbo].[tblReport]
GO

CREATE PROCEDURE [dbo].[spInsertReport]
    @lngFKReportMessage [int],
    @lngReportNumber [int],
    @strReportName [nvarchar](255)
AS
INSERT INTO [dbo].[tblReport] (lngFKReportMessage, lngReportNumber, strReportName)
VALUES (@lngFKReportMessage, @lngReportNumber, @strReportName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReport]
    @lngPK [int],
    @lngFKReportMessage [int],
    @lngReportNumber [int],
    @strReportName [nvarchar](255)
AS
UPDATE [dbo].[tblReport]
SET lngFKReportMessage = @lngFKReportMessage,
    lngReportNumber = @lngReportNumber,
    strReportName = @strReportName
WHERE lngPKReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForReportByReportMessage]
    @lngFK [int]
AS
SELECT lngPKReport,
       lngFKReportMessage,
       lngReportNumber,
       strReportName
FROM [dbo].[tblReport]
WHERE lngFKReportMessage = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForReportByReportMessage]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblReport]
WHERE lngFKReportMessage = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromReportName]
    @strReportName [nvarchar](255)
AS
SELECT lngPKReport,
       lngFKReportMessage,
       lngReportNumber,
       strReportName
FROM [dbo].[tblReport]
WHERE strReportName = @strReportName
GO

CREATE PROCEDURE [dbo].[spxSelectReportWherelngReportNumberEquals]
    @lngReportNumber [int]
AS
SELECT lngPKReport,
       lngFKReportMessage,
       lngReportNumber,
       strReportName,
       strReportFileName,
       strQueryName
FROM [dbo].[tblReport]
WHERE lngReportNumber = @lngReportNumber
GO
