-- tblEmployeeAEO: the employee AEO rows, with the procedures of clsDALEmployeeAEO.

CREATE TABLE [dbo].[tblEmployeeAEO](
    [lngPKEmployeeAEO] [int] IDENTITY(1,1) NOT NULL,
    [strAEOReferenceNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strAOEIssuingBodyReference] [nvarchar](255) NOT NULL DEFAULT '',
    [dblLoanAmount] [float] NOT NULL DEFAULT 0,
    [dblLoanDeduction] [float] NOT NULL DEFAULT 0,
    [dtmRBStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUAEO] [int] NOT NULL DEFAULT 0,
    [dblBFLoanAmount] [float] NOT NULL DEFAULT 0,
    [dblBFLoanDeduction] [float] NOT NULL DEFAULT 0,
    [blnPaymentsFinished] [bit] NOT NULL DEFAULT 0,
    [dblProtectedEarnings] [float] NOT NULL DEFAULT 0,
    [dblValue] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeAEO] PRIMARY KEY ([lngPKEmployeeAEO])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeAEO]
    @lngPK [int]
AS
SELECT lngPKEmployeeAEO,
       lngFKEmployee,
       lngFKLUAEO
FROM [dbo].[tblEmployeeAEO]
WHERE lngPKEmployeeAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeAEO]
AS
SELECT lngPKEmployeeAEO,
       lngFKEmployee,
       lngFKLUAEO
FROM [dbo].[tblEmployeeAEO]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeAEO]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeAEO]
WHERE lngPKEmployeeAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeAEO]
AS
DELETE FROM [dbo].[tblEmployeeAEO]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeAEO]
    @lngFKEmployee [int],
    @lngFKLUAEO [int]
AS
INSERT INTO [dbo].[tblEmployeeAEO] (lngFKEmployee, lngFKLUAEO)
VALUES (@lngFKEmployee, @lngFKLUAEO)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeAEO]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKLUAEO [int]
AS
UPDATE [dbo].[tblEmployeeAEO]
SET lngFKEmployee = @lngFKEmployee,
    lngFKLUAEO = @lngFKLUAEO
WHERE lngPKEmployeeAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAEOByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeAEO,
       lngFKEmployee,
       lngFKLUAEO
FROM [dbo].[tblEmployeeAEO]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeAEOByLUAEO]
    @lngFK [int]
AS
SELECT lngPKEmployeeAEO,
       lngFKEmployee,
       lngFKLUAEO
FROM [dbo].[tblEmployeeAEO]
WHERE lngFKLUAEO = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAEOByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAEO]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeAEOByLUAEO]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeAEO]
WHERE lngFKLUAEO = @lngFK
GO
