-- tblGeneralLedger: the general ledger rows, with the procedures of clsDALGeneralLedger.

CREATE TABLE [dbo].[tblGeneralLedger](
    [lngPKGeneralLedger] [int] IDENTITY(1,1) NOT NULL,
    [strGLCode] [nvarchar](255) NOT NULL DEFAULT '',
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strGLDescription] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKGeneralLedger] PRIMARY KEY ([lngPKGeneralLedger])
)
GO

CREATE PROCEDURE [dbo].[spSelect1GeneralLedger]
    @lngPK [int]
AS
SELECT lngPKGeneralLedger,
       lngFKCompany,
       strGLDescription
FROM [dbo].[tblGeneralLedger]
WHERE lngPKGeneralLedger = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllGeneralLedger]
AS
SELECT lngPKGeneralLedger,
       lngFKCompany,
       strGLDescription
FROM [dbo].[tblGeneralLedger]
GO

CREATE PROCEDURE [dbo].[spDelete1GeneralLedger]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblGeneralLedger]
WHERE lngPKGeneralLedger = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllGeneralLedger]
AS
DELETE FROM [dbo].[tblGeneralLedger]
GO

CREATE PROCEDURE [dbo].[spInsertGeneralLedger]
    @lngFKCompany [int],
    @strGLDescription [nvarchar](255)
AS
INSERT INTO [dbo].[tblGeneralLedger] (lngFKCompany, strGLDescription)
VALUES (@lngFKCompany, @strGLDescription)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateGeneralLedger]
    @lngPK [int],
    @lngFKCompany [int],
    @strGLDescription [nvarchar](255)
AS
UPDATE [dbo].[tblGeneralLedger]
SET lngFKCompany = @lngFKCompany,
    strGLDescription = @strGLDescription
WHERE lngPKGeneralLedger = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForGeneralLedgerByCompany]
    @lngFK [int]
AS
SELECT lngPKGeneralLedger,
       lngFKCompany,
       strGLDescription
FROM [dbo].[tblGeneralLedger]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForGeneralLedgerByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblGeneralLedger]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectNoneByFKForGeneralLedgerByCompany]
    @lngFK [int]
AS
SELECT lngPKGeneralLedger,
       lngFKCompany,
       strGLDescription
FROM [dbo].[tblGeneralLedger]
WHERE lngFKCompany = @lngFK AND strGLDescription = '(None)'
GO
