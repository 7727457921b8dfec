-- tblPensionExport: the pension export rows, with the procedures of clsDALPensionExport.

CREATE TABLE [dbo].[tblPensionExport](
    [lngPKPensionExport] [int] IDENTITY(1,1) NOT NULL,
    [strFileDefinitionName] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKBeneficiary] [int] NOT NULL DEFAULT 0,
    [strDefinitionName] [nvarchar](255) NOT NULL DEFAULT '',
    [strSQLFrom] [nvarchar](max) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPensionExport] PRIMARY KEY ([lngPKPensionExport])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PensionExport]
    @lngPK [int]
AS
SELECT lngPKPensionExport,
       lngFKBeneficiary,
       strDefinitionName
FROM [dbo].[tblPensionExport]
WHERE lngPKPensionExport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPensionExport]
AS
SELECT lngPKPensionExport,
       lngFKBeneficiary,
       strDefinitionName
FROM [dbo].[tblPensionExport]
GO

CREATE PROCEDURE [dbo].[spDelete1PensionExport]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPensionExport]
WHERE lngPKPensionExport = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPensionExport]
AS
DELETE FROM [dbo].[tblPensionExport]
GO

CREATE PROCEDURE [dbo].[spInsertPensionExport]
    @lngFKBeneficiary [int],
    @strDefinitionName [nvarchar](255)
AS
INSERT INTO [dbo].[tblPensionExport] (lngFKBeneficiary, strDefinitionName)
VALUES (@lngFKBeneficiary, @strDefinitionName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePensionExport]
    @lngPK [int],
    @lngFKBeneficiary [int],
    @strDefinitionName [nvarchar](255)
AS
UPDATE [dbo].[tblPensionExport]
SET lngFKBeneficiary = @lngFKBeneficiary,
    strDefinitionName = @strDefinitionName
WHERE lngPKPensionExport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPensionExportByBeneficiary]
    @lngFK [int]
AS
SELECT lngPKPensionExport,
       lngFKBeneficiary,
       strDefinitionName
FROM [dbo].[tblPensionExport]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPensionExportByBeneficiary]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPensionExport]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectPensionExportByDefinitionName]
    @strDefinitionName [nvarchar](255)
AS
SELECT lngPKPensionExport,
       lngFKBeneficiary,
       strDefinitionName
FROM [dbo].[tblPensionExport]
WHERE strDefinitionName = @strDefinitionName
GO
