-- tblLUPayFrequency: the LU pay frequency rows, with the procedures of clsDALLUPayFrequency.

CREATE TABLE [dbo].[tblLUPayFrequency](
    [lngPKLUPayFrequency] [int] IDENTITY(1,1) NOT NULL,
    [strPayFrequency] [nvarchar](255) NOT NULL DEFAULT '',
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUPayFrequency] PRIMARY KEY ([lngPKLUPayFrequency])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUPayFrequency]
    @lngPK [int]
AS
SELECT lngPKLUPayFrequency,
       strPayFrequency
FROM [dbo].[tblLUPayFrequency]
WHERE lngPKLUPayFrequency = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUPayFrequency]
AS
SELECT lngPKLUPayFrequency,
       strPayFrequency
FROM [dbo].[tblLUPayFrequency]
GO

CREATE PROCEDURE [dbo].[spDelete1LUPayFrequency]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUPayFrequency]
WHERE lngPKLUPayFrequency = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUPayFrequency]
AS
DELETE FROM [dbo].[tblLUPayFrequency]
GO

CREATE PROCEDURE [dbo].[spInsertLUPayFrequency]
    @strPayFrequency [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUPayFrequency] (strPayFrequency)
VALUES (@strPayFrequency)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUPayFrequency]
    @lngPK [int],
    @strPayFrequency [nvarchar](255)
AS
UPDATE [dbo].[tblLUPayFrequency]
SET strPayFrequency = @strPayFrequency
WHERE lngPKLUPayFrequency = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectLUPayFrequencyMostPopularPayFrequency]
    @lngFKCompany [int],
    @lngFKDivision [int],
    @lngFKDepartment [int],
    @lngFKLocation [int],
    @lngPKEmployee [int]
AS
SELECT TOP 1 f.lngPKLUPayFrequency, f.strPayFrequency, COUNT(*) AS lngNumberOfEmployees
FROM [dbo].[tblEmployee] e
INNER JOIN [dbo].[tblLUPayFrequency] f ON f.lngPKLUPayFrequency = e.lngFKLUPayFrequency
WHERE (@lngFKCompany = 0 OR e.lngFKCompany = @lngFKCompany) AND (@lngFKDivision = 0 OR e.lngFKDivision = @lngFKDivision)
    AND (@lngFKDepartment = 0 OR e.lngFKDepartment = @lngFKDepartment) AND (@lngFKLocation = 0 OR e.lngFKLocation = @lngFKLocation)
    AND (@lngPKEmployee = 0 OR e.lngPKEmployee = @lngPKEmployee)
GROUP BY f.lngPKLUPayFrequency, f.strPayFrequency
ORDER BY COUNT(*) DESC, f.lngPKLUPayFrequency
GO

CREATE PROCEDURE [dbo].[spxSelectLUPayFrequencyPKFromDescription]
    @strPayFrequency [nvarchar](255)
AS
SELECT *
FROM (SELECT lngPKLUPayFrequency, strPayFrequency
    FROM [dbo].[tblLUPayFrequency]) AS vwLUPayFrequencyKeyFields
WHERE strPayFrequency = @strPayFrequency
GO

CREATE PROCEDURE [dbo].[spxSelectLUPayFrequencyKeyFields]
AS
SELECT *
FROM (SELECT lngPKLUPayFrequency, strPayFrequency
    FROM [dbo].[tblLUPayFrequency]) AS vwLUPayFrequencyKeyFields
ORDER BY lngPKLUPayFrequency
GO

CREATE PROCEDURE [dbo].[spxSelectLUPayFrequencyInOperationForCompany]
    @lngPKCompany [int]
AS
SELECT lngPKLUPayFrequency, strPayFrequency
FROM [dbo].[tblLUPayFrequency]
WHERE lngPKLUPayFrequency IN (SELECT lngFKLUPayFrequency FROM [dbo].[tblEmployee]
    WHERE lngFKCompany = @lngPKCompany AND (dtmLeaveDate IS NULL OR dtmLeaveDate <= '19000101'))
ORDER BY lngPKLUPayFrequency
GO
