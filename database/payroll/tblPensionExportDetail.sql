-- tblPensionExportDetail: the pension export detail rows, with the procedures of clsDALPensionExportDetail.

CREATE TABLE [dbo].[tblPensionExportDetail](
    [lngPKPensionExportDetail] [int] IDENTITY(1,1) NOT NULL,
    [strColumnName] [nvarchar](255) NOT NULL DEFAULT '',
    [lngRowOrder] [int] NOT NULL DEFAULT 0,
    [lngFKPensionExport] [int] NOT NULL DEFAULT 0,
    [lngFKPensionExportField] [int] NOT NULL DEFAULT 0,
    [lngFKPensionExportGroup] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPensionExportDetail] PRIMARY KEY ([lngPKPensionExportDetail])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionExportDetail]
    @lngPK [int]
AS
SELECT lngPKPensionExportDetail,
       lngFKPensionExport,
       lngFKPensionExportField,
       lngFKPensionExportGroup
FROM [dbo].[tblPensionExportDetail]
WHERE lngPKPensionExportDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionExportDetail]
AS
SELECT lngPKPensionExportDetail,
       lngFKPensionExport,
       lngFKPensionExportField,
       lngFKPensionExportGroup
FROM [dbo].[tblPensionExportDetail]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionExportDetail]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionExportDetail]
WHERE lngPKPensionExportDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionExportDetail]
AS
DELETE FROM [dbo].[tblPensionExportDetail]
GO

CREATE PROCEDURE [dbo].[spInsertPensionExportDetail]
    @lngFKPensionExport [int],
    @lngFKPensionExportField [int],
    @lngFKPensionExportGroup [int]
AS
INSERT INTO [dbo].[tblPensionExportDetail] (lngFKPensionExport, lngFKPensionExportField, lngFKPensionExportGroup)
VALUES (@lngFKPensionExport, @lngFKPensionExportField, @lngFKPensionExportGroup)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionExportDetail]
    @lngPK [int],
    @lngFKPensionExport [int],
    @lngFKPensionExportField [int],
    @lngFKPensionExportGroup [int]
AS
UPDATE [dbo].[tblPensionExportDetail]
SET lngFKPensionExport = @lngFKPensionExport,
    lngFKPensionExportField = @lngFKPensionExportField,
    lngFKPensionExportGroup = @lngFKPensionExportGroup
WHERE lngPKPensionExportDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionExportDetailByPensionExport]
    @lngFK [int]
AS
SELECT lngPKPensionExportDetail,
       lngFKPensionExport,
       lngFKPensionExportField,
       lngFKPensionExportGroup
FROM [dbo].[tblPensionExportDetail]
WHERE lngFKPensionExport = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionExportDetailByPensionExportField]
    @lngFK [int]
AS
SELECT lngPKPensionExportDetail,
       lngFKPensionExport,
       lngFKPensionExportField,
       lngFKPensionExportGroup
FROM [dbo].[tblPensionExportDetail]
WHERE lngFKPensionExportField = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionExportDetailByPensionExportGroup]
    @lngFK [int]
AS
SELECT lngPKPensionExportDetail,
       lngFKPensionExport,
       lngFKPensionExportField,
       lngFKPensionExportGroup
FROM [dbo].[tblPensionExportDetail]
WHERE lngFKPensionExportGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionExportDetailByPensionExport]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionExportDetail]
WHERE lngFKPensionExport = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionExportDetailByPensionExportField]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionExportDetail]
WHERE lngFKPensionExportField = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionExportDetailByPensionExportGroup]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionExportDetail]
WHERE lngFKPensionExportGroup = @lngFK
GO
