-- tblPrinter: the printer rows, with the procedures of clsDALPrinter.

CREATE TABLE [dbo].[tblPrinter](
    [lngPKPrinter] [int] IDENTITY(1,1) NOT NULL,
    [strDeviceName] [nvarchar](255) NOT NULL DEFAULT '',
    [strPrinterName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPrinter] PRIMARY KEY ([lngPKPrinter])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Printer]
    @lngPK [int]
AS
SELECT lngPKPrinter,
       strPrinterName
FROM [dbo].[tblPrinter]
WHERE lngPKPrinter = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPrinter]
AS
SELECT lngPKPrinter,
       strPrinterName
FROM [dbo].[tblPrinter]
GO

CREATE PROCEDURE [dbo].[spDelete1Printer]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPrinter]
WHERE lngPKPrinter = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPrinter]
AS
DELETE FROM [dbo].[tblPrinter]
GO

CREATE PROCEDURE [dbo].[spInsertPrinter]
    @strPrinterName [nvarchar](255)
AS
INSERT INTO [dbo].[tblPrinter] (strPrinterName)
VALUES (@strPrinterName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePrinter]
    @lngPK [int],
    @strPrinterName [nvarchar](255)
AS
UPDATE [dbo].[tblPrinter]
SET strPrinterName = @strPrinterName
WHERE lngPKPrinter = @lngPK
GO
