-- tblRTILog: the RTI log rows, with the procedures of clsDALRTILog.

CREATE TABLE [dbo].[tblRTILog](
    [lngPKRTILog] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKDivision] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLocation] [int] NOT NULL DEFAULT 0,
    [strRTIMessageType] [nvarchar](255) NOT NULL DEFAULT '',
    [strStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [lngEndPeriod] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKRTILog] PRIMARY KEY ([lngPKRTILog])
)
GO

CREATE PROCEDURE [dbo].[spSelect1RTILog]
    @lngPK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngPKRTILog = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllRTILog]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
GO

CREATE PROCEDURE [dbo].[spDelete1RTILog]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngPKRTILog = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllRTILog]
AS
DELETE FROM [dbo].[tblRTILog]
GO

CREATE PROCEDURE [dbo].[spInsertRTILog]
    @lngFKCompany [int],
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKEmployee [int],
    @lngFKLUPayFrequency [int],
    @lngFKLocation [int]
AS
INSERT INTO [dbo].[tblRTILog] (lngFKCompany, lngFKDepartment, lngFKDivision, lngFKEmployee, lngFKLUPayFrequency, lngFKLocation)
VALUES (@lngFKCompany, @lngFKDepartment, @lngFKDivision, @lngFKEmployee, @lngFKLUPayFrequency, @lngFKLocation)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateRTILog]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKEmployee [int],
    @lngFKLUPayFrequency [int],
    @lngFKLocation [int]
AS
UPDATE [dbo].[tblRTILog]
SET lngFKCompany = @lngFKCompany,
    lngFKDepartment = @lngFKDepartment,
    lngFKDivision = @lngFKDivision,
    lngFKEmployee = @lngFKEmployee,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLocation = @lngFKLocation
WHERE lngPKRTILog = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTILogByCompany]
    @lngFK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTILogByDepartment]
    @lngFK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTILogByDivision]
    @lngFK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTILogByEmployee]
    @lngFK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTILogByLUPayFrequency]
    @lngFK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTILogByLocation]
    @lngFK [int]
AS
SELECT lngPKRTILog,
       lngFKCompany,
       lngFKDepartment,
       lngFKDivision,
       lngFKEmployee,
       lngFKLUPayFrequency,
       lngFKLocation
FROM [dbo].[tblRTILog]
WHERE lngFKLocation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTILogByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTILogByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTILogByDivision]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTILogByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTILogByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTILogByLocation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTILog]
WHERE lngFKLocation = @lngFK
GO
