-- tblAudit: the audit rows, with the procedures of clsDALAudit.

CREATE TABLE [dbo].[tblAudit](
    [lngPKAudit] [int] IDENTITY(1,1) NOT NULL,
    [strChangeDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmDateChanged] [datetime] NOT NULL DEFAULT '19000101',
    [strNewValue] [nvarchar](255) NOT NULL DEFAULT '',
    [strOldValue] [nvarchar](255) NOT NULL DEFAULT '',
    [dtmTimeChanged] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKAudit] PRIMARY KEY ([lngPKAudit])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Audit]
    @lngPK [int]
AS
SELECT lngPKAudit,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblAudit]
WHERE lngPKAudit = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAudit]
AS
SELECT lngPKAudit,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblAudit]
GO

CREATE PROCEDURE [dbo].[spDelete1Audit]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAudit]
WHERE lngPKAudit = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAudit]
AS
DELETE FROM [dbo].[tblAudit]
GO

CREATE PROCEDURE [dbo].[spInsertAudit]
    @lngFKCompany [int],
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblAudit] (lngFKCompany, lngFKEmployee)
VALUES (@lngFKCompany, @lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAudit]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblAudit]
SET lngFKCompany = @lngFKCompany,
    lngFKEmployee = @lngFKEmployee
WHERE lngPKAudit = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAuditByCompany]
    @lngFK [int]
AS
SELECT lngPKAudit,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblAudit]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAuditByEmployee]
    @lngFK [int]
AS
SELECT lngPKAudit,
       lngFKCompany,
       lngFKEmployee
FROM [dbo].[tblAudit]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAuditByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAudit]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAuditByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAudit]
WHERE lngFKEmployee = @lngFK
GO
