-- tblCompanyFourWeek: the company four week rows, with the procedures of clsDALCompanyFourWeek.

CREATE TABLE [dbo].[tblCompanyFourWeek](
    [lngPKCompanyFourWeek] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngWeekNumber] [int] NOT NULL DEFAULT 0,
    [dtmWeekStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmWeekEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKCompanyFourWeek] PRIMARY KEY ([lngPKCompanyFourWeek])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyFourWeek]
    @lngPK [int]
AS
SELECT lngPKCompanyFourWeek,
       lngFKCompany,
       lngWeekNumber,
       dtmWeekStartDate,
       dtmWeekEndDate,
       dtmPayDate
FROM [dbo].[tblCompanyFourWeek]
WHERE lngPKCompanyFourWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyFourWeek]
AS
SELECT lngPKCompanyFourWeek,
       lngFKCompany,
       lngWeekNumber,
       dtmWeekStartDate,
       dtmWeekEndDate,
       dtmPayDate
FROM [dbo].[tblCompanyFourWeek]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyFourWeek]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyFourWeek]
WHERE lngPKCompanyFourWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyFourWeek]
AS
DELETE FROM [dbo].[tblCompanyFourWeek]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyFourWeek]
    @lngFKCompany [int],
    @lngWeekNumber [int],
    @dtmWeekStartDate [datetime],
    @dtmWeekEndDate [datetime],
    @dtmPayDate [datetime]
AS
INSERT INTO [dbo].[tblCompanyFourWeek] (lngFKCompany, lngWeekNumber, dtmWeekStartDate, dtmWeekEndDate, dtmPayDate)
VALUES (@lngFKCompany, @lngWeekNumber, @dtmWeekStartDate, @dtmWeekEndDate, @dtmPayDate)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyFourWeek]
    @lngPK [int],
    @lngFKCompany [int],
    @lngWeekNumber [int],
    @dtmWeekStartDate [datetime],
    @dtmWeekEndDate [datetime],
    @dtmPayDate [datetime]
AS
UPDATE [dbo].[tblCompanyFourWeek]
SET lngFKCompany = @lngFKCompany,
    lngWeekNumber = @lngWeekNumber,
    dtmWeekStartDate = @dtmWeekStartDate,
    dtmWeekEndDate = @dtmWeekEndDate,
    dtmPayDate = @dtmPayDate
WHERE lngPKCompanyFourWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyFourWeekByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyFourWeek,
       lngFKCompany,
       lngWeekNumber,
       dtmWeekStartDate,
       dtmWeekEndDate,
       dtmPayDate
FROM [dbo].[tblCompanyFourWeek]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyFourWeekByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyFourWeek]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyFourWeekByCompanyWeekNumber]
    @lngFKCompany [int],
    @lngWeekNumber [int]
AS
SELECT lngPKCompanyFourWeek,
       lngFKCompany,
       lngWeekNumber,
       dtmWeekStartDate,
       dtmWeekEndDate,
       dtmPayDate
FROM [dbo].[tblCompanyFourWeek]
WHERE lngFKCompany = @lngFKCompany AND lngWeekNumber = @lngWeekNumber
GO

CREATE PROCEDURE [dbo].[spxSelectLastByFKForCompanyFourWeekByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyFourWeek,
             lngFKCompany,
             lngWeekNumber,
             dtmWeekStartDate,
             dtmWeekEndDate,
             dtmPayDate
FROM [dbo].[tblCompanyFourWeek]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate <= @dtmDate
ORDER BY dtmPayDate DESC
GO

CREATE PROCEDURE [dbo].[spxSelectNextByFKForCompanyFourWeekByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyFourWeek,
             lngFKCompany,
             lngWeekNumber,
             dtmWeekStartDate,
             dtmWeekEndDate,
             dtmPayDate
FROM [dbo].[tblCompanyFourWeek]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate >= @dtmDate
ORDER BY dtmPayDate
GO
