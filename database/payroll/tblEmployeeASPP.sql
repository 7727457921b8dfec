-- tblEmployeeASPP: the employee ASPP rows, with the procedures of clsDALEmployeeASPP.

CREATE TABLE [dbo].[tblEmployeeASPP](
    [lngPKEmployeeASPP] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeeASPP] PRIMARY KEY ([lngPKEmployeeASPP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeASPP]
    @lngPK [int]
AS
SELECT lngPKEmployeeASPP,
       lngFKEmployee,
       lngFKRTILog
FROM [dbo].[tblEmployeeASPP]
WHERE lngPKEmployeeASPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeASPP]
AS
SELECT lngPKEmployeeASPP,
       lngFKEmployee,
       lngFKRTILog
FROM [dbo].[tblEmployeeASPP]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeASPP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeASPP]
WHERE lngPKEmployeeASPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeASPP]
AS
DELETE FROM [dbo].[tblEmployeeASPP]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeASPP]
    @lngFKEmployee [int],
    @lngFKRTILog [int]
AS
INSERT INTO [dbo].[tblEmployeeASPP] (lngFKEmployee, lngFKRTILog)
VALUES (@lngFKEmployee, @lngFKRTILog)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeASPP]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKRTILog [int]
AS
UPDATE [dbo].[tblEmployeeASPP]
SET lngFKEmployee = @lngFKEmployee,
    lngFKRTILog = @lngFKRTILog
WHERE lngPKEmployeeASPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeASPPByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeASPP,
       lngFKEmployee,
       lngFKRTILog
FROM [dbo].[tblEmployeeASPP]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeASPPByRTILog]
    @lngFK [int]
AS
SELECT lngPKEmployeeASPP,
       lngFKEmployee,
       lngFKRTILog
FROM [dbo].[tblEmployeeASPP]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeASPPByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeASPP]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeASPPByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeASPP]
WHERE lngFKRTILog = @lngFK
GO
