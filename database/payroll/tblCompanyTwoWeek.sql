-- tblCompanyTwoWeek: the company two week rows, with the procedures of clsDALCompanyTwoWeek.

CREATE TABLE [dbo].[tblCompanyTwoWeek](
    [lngPKCompanyTwoWeek] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmWeekEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmWeekStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngWeekNumber] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyTwoWeek] PRIMARY KEY ([lngPKCompanyTwoWeek])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyTwoWeek]
    @lngPK [int]
AS
SELECT lngPKCompanyTwoWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyTwoWeek]
WHERE lngPKCompanyTwoWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyTwoWeek]
AS
SELECT lngPKCompanyTwoWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyTwoWeek]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyTwoWeek]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyTwoWeek]
WHERE lngPKCompanyTwoWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyTwoWeek]
AS
DELETE FROM [dbo].[tblCompanyTwoWeek]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyTwoWeek]
    @lngFKCompany [int],
    @dtmPayDate [datetime],
    @dtmWeekEndDate [datetime],
    @dtmWeekStartDate [datetime],
    @lngWeekNumber [int]
AS
INSERT INTO [dbo].[tblCompanyTwoWeek] (lngFKCompany, dtmPayDate, dtmWeekEndDate, dtmWeekStartDate, lngWeekNumber)
VALUES (@lngFKCompany, @dtmPayDate, @dtmWeekEndDate, @dtmWeekStartDate, @lngWeekNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyTwoWeek]
    @lngPK [int],
    @lngFKCompany [int],
    @dtmPayDate [datetime],
    @dtmWeekEndDate [datetime],
    @dtmWeekStartDate [datetime],
    @lngWeekNumber [int]
AS
UPDATE [dbo].[tblCompanyTwoWeek]
SET lngFKCompany = @lngFKCompany,
    dtmPayDate = @dtmPayDate,
    dtmWeekEndDate = @dtmWeekEndDate,
    dtmWeekStartDate = @dtmWeekStartDate,
    lngWeekNumber = @lngWeekNumber
WHERE lngPKCompanyTwoWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyTwoWeekByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyTwoWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyTwoWeek]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyTwoWeekByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyTwoWeek]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyTwoWeekByCompanyWeekNumber]
    @lngFKCompany [int],
    @lngWeekNumber [int]
AS
SELECT lngPKCompanyTwoWeek,
       lngFKCompany,
       dtmPayDate,
       dtmWeekEndDate,
       dtmWeekStartDate,
       lngWeekNumber
FROM [dbo].[tblCompanyTwoWeek]
WHERE lngFKCompany = @lngFKCompany AND lngWeekNumber = @lngWeekNumber
GO

CREATE PROCEDURE [dbo].[spxSelectLastByFKForCompanyTwoWeekByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyTwoWeek,
             lngFKCompany,
             dtmPayDate,
             dtmWeekEndDate,
             dtmWeekStartDate,
             lngWeekNumber
FROM [dbo].[tblCompanyTwoWeek]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate <= @dtmDate
ORDER BY dtmPayDate DESC
GO

CREATE PROCEDURE [dbo].[spxSelectNextByFKForCompanyTwoWeekByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyTwoWeek,
             lngFKCompany,
             dtmPayDate,
             dtmWeekEndDate,
             dtmWeekStartDate,
             lngWeekNumber
FROM [dbo].[tblCompanyTwoWeek]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate >= @dtmDate
ORDER BY dtmPayDate
GO
