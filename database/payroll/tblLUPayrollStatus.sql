-- tblLUPayrollStatus: the LU payroll status rows, with the procedures of clsDALLUPayrollStatus.

CREATE TABLE [dbo].[tblLUPayrollStatus](
    [lngPKLUPayrollStatus] [int] IDENTITY(1,1) NOT NULL,
    [strPayrollStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUPayrollStatus] PRIMARY KEY ([lngPKLUPayrollStatus])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUPayrollStatus]
    @lngPK [int]
AS
SELECT lngPKLUPayrollStatus,
       strPayrollStatus
FROM [dbo].[tblLUPayrollStatus]
WHERE lngPKLUPayrollStatus = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUPayrollStatus]
AS
SELECT lngPKLUPayrollStatus,
       strPayrollStatus
FROM [dbo].[tblLUPayrollStatus]
GO

CREATE PROCEDURE [dbo].[spDelete1LUPayrollStatus]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUPayrollStatus]
WHERE lngPKLUPayrollStatus = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUPayrollStatus]
AS
DELETE FROM [dbo].[tblLUPayrollStatus]
GO

CREATE PROCEDURE [dbo].[spInsertLUPayrollStatus]
    @strPayrollStatus [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUPayrollStatus] (strPayrollStatus)
VALUES (@strPayrollStatus)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUPayrollStatus]
    @lngPK [int],
    @strPayrollStatus [nvarchar](255)
AS
UPDATE [dbo].[tblLUPayrollStatus]
SET strPayrollStatus = @strPayrollStatus
WHERE lngPKLUPayrollStatus = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromPayrollStatus]
    @strPayrollStatus [nvarchar](255)
AS
SELECT lngPKLUPayrollStatus,
       strPayrollStatus
FROM [dbo].[tblLUPayrollStatus]
WHERE strPayrollStatus = @strPayrollStatus
GO
