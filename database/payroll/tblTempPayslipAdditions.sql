-- tblTempPayslipAdditions: the temp payslip additions rows, with the procedures of clsDALTempPayslipAdditions.

CREATE TABLE [dbo].[tblTempPayslipAdditions](
    [lngPKTempPayslipAdditions] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempPayslipAdditions] PRIMARY KEY ([lngPKTempPayslipAdditions])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempPayslipAdditions]
    @lngPK [int]
AS
SELECT lngPKTempPayslipAdditions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipAdditions]
WHERE lngPKTempPayslipAdditions = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempPayslipAdditions]
AS
SELECT lngPKTempPayslipAdditions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipAdditions]
GO

CREATE PROCEDURE [dbo].[spDelete1TempPayslipAdditions]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempPayslipAdditions]
WHERE lngPKTempPayslipAdditions = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempPayslipAdditions]
AS
DELETE FROM [dbo].[tblTempPayslipAdditions]
GO

CREATE PROCEDURE [dbo].[spInsertTempPayslipAdditions]
    @lngFKEmployee [int],
    @lngFKPay [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblTempPayslipAdditions] (lngFKEmployee, lngFKPay, lngFKUser)
VALUES (@lngFKEmployee, @lngFKPay, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempPayslipAdditions]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKPay [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblTempPayslipAdditions]
SET lngFKEmployee = @lngFKEmployee,
    lngFKPay = @lngFKPay,
    lngFKUser = @lngFKUser
WHERE lngPKTempPayslipAdditions = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipAdditionsByEmployee]
    @lngFK [int]
AS
SELECT lngPKTempPayslipAdditions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipAdditions]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipAdditionsByPay]
    @lngFK [int]
AS
SELECT lngPKTempPayslipAdditions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipAdditions]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipAdditionsByUser]
    @lngFK [int]
AS
SELECT lngPKTempPayslipAdditions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipAdditions]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipAdditionsByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipAdditions]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipAdditionsByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipAdditions]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipAdditionsByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipAdditions]
WHERE lngFKUser = @lngFK
GO
