-- tblEmployeeSAP: the employee SAP rows, with the procedures of clsDALEmployeeSAP.

CREATE TABLE [dbo].[tblEmployeeSAP](
    [lngPKEmployeeSAP] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [dtmNotifiedLeaveStart] [datetime] NOT NULL DEFAULT '19000101',
    [dtmSAPStop] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKEmployeeSAP] PRIMARY KEY ([lngPKEmployeeSAP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EmployeeSAP]
    @lngPK [int]
AS
SELECT lngPKEmployeeSAP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSAP]
WHERE lngPKEmployeeSAP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEmployeeSAP]
AS
SELECT lngPKEmployeeSAP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSAP]
GO

CREATE PROCEDURE [dbo].[spDelete1EmployeeSAP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEmployeeSAP]
WHERE lngPKEmployeeSAP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEmployeeSAP]
AS
DELETE FROM [dbo].[tblEmployeeSAP]
GO

CREATE PROCEDURE [dbo].[spInsertEmployeeSAP]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblEmployeeSAP] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEmployeeSAP]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblEmployeeSAP]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKEmployeeSAP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEmployeeSAPByEmployee]
    @lngFK [int]
AS
SELECT lngPKEmployeeSAP,
       lngFKEmployee
FROM [dbo].[tblEmployeeSAP]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEmployeeSAPByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEmployeeSAP]
WHERE lngFKEmployee = @lngFK
GO
