-- tblCompanyMonth: the company month rows, with the procedures of clsDALCompanyMonth.

CREATE TABLE [dbo].[tblCompanyMonth](
    [lngPKCompanyMonth] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [dtmMonthEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmMonthStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngMonthNumber] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyMonth] PRIMARY KEY ([lngPKCompanyMonth])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyMonth]
    @lngPK [int]
AS
SELECT lngPKCompanyMonth,
       lngFKCompany,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblCompanyMonth]
WHERE lngPKCompanyMonth = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyMonth]
AS
SELECT lngPKCompanyMonth,
       lngFKCompany,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblCompanyMonth]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyMonth]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyMonth]
WHERE lngPKCompanyMonth = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyMonth]
AS
DELETE FROM [dbo].[tblCompanyMonth]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyMonth]
    @lngFKCompany [int],
    @dtmMonthEndDate [datetime],
    @dtmMonthStartDate [datetime],
    @dtmPayDate [datetime],
    @lngMonthNumber [int]
AS
INSERT INTO [dbo].[tblCompanyMonth] (lngFKCompany, dtmMonthEndDate, dtmMonthStartDate, dtmPayDate, lngMonthNumber)
VALUES (@lngFKCompany, @dtmMonthEndDate, @dtmMonthStartDate, @dtmPayDate, @lngMonthNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyMonth]
    @lngPK [int],
    @lngFKCompany [int],
    @dtmMonthEndDate [datetime],
    @dtmMonthStartDate [datetime],
    @dtmPayDate [datetime],
    @lngMonthNumber [int]
AS
UPDATE [dbo].[tblCompanyMonth]
SET lngFKCompany = @lngFKCompany,
    dtmMonthEndDate = @dtmMonthEndDate,
    dtmMonthStartDate = @dtmMonthStartDate,
    dtmPayDate = @dtmPayDate,
    lngMonthNumber = @lngMonthNumber
WHERE lngPKCompanyMonth = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyMonthByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyMonth,
       lngFKCompany,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblCompanyMonth]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyMonthByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyMonth]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyMonthByCompanyMonthNumber]
    @lngFK [int],
    @lngMonthNumber [int]
AS
SELECT lngPKCompanyMonth,
       lngFKCompany,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblCompanyMonth]
WHERE lngFKCompany = @lngFK AND lngMonthNumber = @lngMonthNumber
GO

CREATE PROCEDURE [dbo].[spxSelectLastByFKForCompanyMonthByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyMonth,
             lngFKCompany,
             dtmMonthEndDate,
             dtmMonthStartDate,
             dtmPayDate,
             lngMonthNumber
FROM [dbo].[tblCompanyMonth]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate <= @dtmDate
ORDER BY dtmPayDate DESC
GO

CREATE PROCEDURE [dbo].[spxSelectNextByFKForCompanyMonthByCompanyAndDate]
    @lngFKCompany [int],
    @dtmDate [datetime]
AS
SELECT TOP 1 lngPKCompanyMonth,
             lngFKCompany,
             dtmMonthEndDate,
             dtmMonthStartDate,
             dtmPayDate,
             lngMonthNumber
FROM [dbo].[tblCompanyMonth]
WHERE lngFKCompany = @lngFKCompany AND dtmPayDate >= @dtmDate
ORDER BY dtmPayDate
GO
