-- tblTempPayslipPensions: the temp payslip pensions rows, with the procedures of clsDALTempPayslipPensions.

CREATE TABLE [dbo].[tblTempPayslipPensions](
    [lngPKTempPayslipPensions] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTempPayslipPensions] PRIMARY KEY ([lngPKTempPayslipPensions])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempPayslipPensions]
    @lngPK [int]
AS
SELECT lngPKTempPayslipPensions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipPensions]
WHERE lngPKTempPayslipPensions = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempPayslipPensions]
AS
SELECT lngPKTempPayslipPensions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipPensions]
GO

CREATE PROCEDURE [dbo].[spDelete1TempPayslipPensions]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempPayslipPensions]
WHERE lngPKTempPayslipPensions = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempPayslipPensions]
AS
DELETE FROM [dbo].[tblTempPayslipPensions]
GO

CREATE PROCEDURE [dbo].[spInsertTempPayslipPensions]
    @lngFKEmployee [int],
    @lngFKPay [int],
    @lngFKUser [int]
AS
INSERT INTO [dbo].[tblTempPayslipPensions] (lngFKEmployee, lngFKPay, lngFKUser)
VALUES (@lngFKEmployee, @lngFKPay, @lngFKUser)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempPayslipPensions]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKPay [int],
    @lngFKUser [int]
AS
UPDATE [dbo].[tblTempPayslipPensions]
SET lngFKEmployee = @lngFKEmployee,
    lngFKPay = @lngFKPay,
    lngFKUser = @lngFKUser
WHERE lngPKTempPayslipPensions = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipPensionsByEmployee]
    @lngFK [int]
AS
SELECT lngPKTempPayslipPensions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipPensions]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipPensionsByPay]
    @lngFK [int]
AS
SELECT lngPKTempPayslipPensions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipPensions]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTempPayslipPensionsByUser]
    @lngFK [int]
AS
SELECT lngPKTempPayslipPensions,
       lngFKEmployee,
       lngFKPay,
       lngFKUser
FROM [dbo].[tblTempPayslipPensions]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipPensionsByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipPensions]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipPensionsByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipPensions]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTempPayslipPensionsByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTempPayslipPensions]
WHERE lngFKUser = @lngFK
GO
