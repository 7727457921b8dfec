-- tblCompanyWeek: the company week rows, with the procedures of clsDALCompanyWeek.

CREATE TABLE [dbo].[tblCompanyWeek](
    [lngPKCompanyWeek] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmWeekEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmWeekStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngWeekNumber] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyWeek] PRIMARY KEY ([lngPKCompanyWeek])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyWeek]
    @lngPK [int]
AS
SELECT lngPKCompanyWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyWeek]
WHERE lngPKCompanyWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyWeek]
AS
SELECT lngPKCompanyWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyWeek]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyWeek]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyWeek]
WHERE lngPKCompanyWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyWeek]
AS
DELETE FROM [dbo].[tblCompanyWeek]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyWeek]
    @lngFKCompany [int],
    @dtmPayDate [datetime],
    @dtmWeekEndDate [datetime],
    @dtmWeekStartDate [datetime],
    @lngWeekNumber [int]
AS
INSERT INTO [dbo].[tblCompanyWeek] (lngFKCompany, dtmPayDate, dtmWeekEndDate, dtmWeekStartDate, lngWeekNumber)
VALUES (@lngFKCompany, @dtmPayDate, @dtmWeekEndDate, @dtmWeekStartDate, @lngWeekNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyWeek]
    @lngPK [int],
    @lngFKCompany [int],
    @dtmPayDate [datetime],
    @dtmWeekEndDate [datetime],
    @dtmWeekStartDate [datetime],
    @lngWeekNumber [int]
AS
UPDATE [dbo].[tblCompanyWeek]
SET lngFKCompany = @lngFKCompany,
    dtmPayDate = @dtmPayDate,
    dtmWeekEndDate = @dtmWeekEndDate,
    dtmWeekStartDate = @dtmWeekStartDate,
    lngWeekNumber = @lngWeekNumber
WHERE lngPKCompanyWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyWeekByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyWeek]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyWeekByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyWeek]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyWeekByCompanyWeekNumber]
    @lngFKCompany [int],
    @lngWeekNumber [int]
AS
SELECT lngPKCompanyWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyWeek]
WHERE lngFKCompany = @lngFKCompany AND lngWeekNumber = @lngWeekNumber
GO

CREATE PROCEDURE [dbo].[spxSelectLastByFKForCompanyWeekByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyWeek,
             lngFKCompany,
             dtmPayDate,
             dtmWeekEndDate,
             dtmWeekStartDate,
             lngWeekNumber
FROM [dbo].[tblCompanyWeek]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate <= @dtmDate
ORDER BY dtmPayDate DESC
GO

CREATE PROCEDURE [dbo].[spxSelectNextByFKForCompanyWeekByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyWeek,
             lngFKCompany,
             dtmPayDate,
             dtmWeekEndDate,
             dtmWeekStartDate,
             lngWeekNumber
FROM [dbo].[tblCompanyWeek]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate >= @dtmDate
ORDER BY dtmPayDate
GO
