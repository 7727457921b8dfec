-- tblPrinterReport: the margin offsets of a report on a printer, with the procedures of clsDALPrinterReport.

CREATE TABLE [dbo].[tblPrinterReport](
    [lngPKPrinterReport] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPrinter] [int] NOT NULL DEFAULT 0,
    [lngFKReport] [int] NOT NULL DEFAULT 0,
    [lngMarginOffsetLeft] [int] NOT NULL DEFAULT 0,
    [lngMarginOffsetTop] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPrinterReport] PRIMARY KEY ([lngPKPrinterReport])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PrinterReport]
    @lngPK [int]
AS
SELECT lngPKPrinterReport,
       lngFKPrinter,
       lngFKReport,
       lngMarginOffsetLeft,
       lngMarginOffsetTop
FROM [dbo].[tblPrinterReport]
WHERE lngPKPrinterReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPrinterReport]
AS
SELECT lngPKPrinterReport,
       lngFKPrinter,
       lngFKReport,
       lngMarginOffsetLeft,
       lngMarginOffsetTop
FROM [dbo].[tblPrinterReport]
GO

CREATE PROCEDURE [dbo].[spDelete1PrinterReport]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPrinterReport]
WHERE lngPKPrinterReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPrinterReport]
AS
DELETE FROM [dbo].[tblPrinterReport]
GO

CREATE PROCEDURE [dbo].[spInsertPrinterReport]
    @lngFKPrinter [int],
    @lngFKReport [int],
    @lngMarginOffsetLeft [int],
    @lngMarginOffsetTop [int]
AS
INSERT INTO [dbo].[tblPrinterReport] (lngFKPrinter, lngFKReport, lngMarginOffsetLeft, lngMarginOffsetTop)
VALUES (@lngFKPrinter, @lngFKReport, @lngMarginOffsetLeft, @lngMarginOffsetTop)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePrinterReport]
    @lngPK [int],
    @lngFKPrinter [int],
    @lngFKReport [int],
    @lngMarginOffsetLeft [int],
    @lngMarginOffsetTop [int]
AS
UPDATE [dbo].[tblPrinterReport]
SET lngFKPrinter = @lngFKPrinter,
    lngFKReport = @lngFKReport,
    lngMarginOffsetLeft = @lngMarginOffsetLeft,
    lngMarginOffsetTop = @lngMarginOffsetTop
WHERE lngPKPrinterReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPrinterReportByPrinter]
    @lngFK [int]
AS
SELECT lngPKPrinterReport,
       lngFKPrinter,
       lngFKReport,
       lngMarginOffsetLeft,
       lngMarginOffsetTop
FROM [dbo].[tblPrinterReport]
WHERE lngFKPrinter = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPrinterReportByPrinter]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPrinterReport]
WHERE lngFKPrinter = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPrinterReportByReport]
    @lngFK [int]
AS
SELECT lngPKPrinterReport,
       lngFKPrinter,
       lngFKReport,
       lngMarginOffsetLeft,
       lngMarginOffsetTop
FROM [dbo].[tblPrinterReport]
WHERE lngFKReport = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPrinterReportByReport]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPrinterReport]
WHERE lngFKReport = @lngFK
GO
