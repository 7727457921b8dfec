-- tblPeriodMonth: the period month rows, with the procedures of clsDALPeriodMonth.

CREATE TABLE [dbo].[tblPeriodMonth](
    [lngPKPeriodMonth] [int] IDENTITY(1,1) NOT NULL,
    [lngFKLUTaxYear] [int] NOT NULL DEFAULT 0,
    [dtmMonthEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmMonthStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngMonthNumber] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPeriodMonth] PRIMARY KEY ([lngPKPeriodMonth])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PeriodMonth]
    @lngPK [int]
AS
SELECT lngPKPeriodMonth,
       lngFKLUTaxYear,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblPeriodMonth]
WHERE lngPKPeriodMonth = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPeriodMonth]
AS
SELECT lngPKPeriodMonth,
       lngFKLUTaxYear,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblPeriodMonth]
GO

CREATE PROCEDURE [dbo].[spDelete1PeriodMonth]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPeriodMonth]
WHERE lngPKPeriodMonth = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPeriodMonth]
AS
DELETE FROM [dbo].[tblPeriodMonth]
GO

CREATE PROCEDURE [dbo].[spInsertPeriodMonth]
    @lngFKLUTaxYear [int],
    @dtmMonthEndDate [datetime],
    @dtmMonthStartDate [datetime],
    @dtmPayDate [datetime],
    @lngMonthNumber [int]
AS
INSERT INTO [dbo].[tblPeriodMonth] (lngFKLUTaxYear, dtmMonthEndDate, dtmMonthStartDate, dtmPayDate, lngMonthNumber)
VALUES (@lngFKLUTaxYear, @dtmMonthEndDate, @dtmMonthStartDate, @dtmPayDate, @lngMonthNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePeriodMonth]
    @lngPK [int],
    @lngFKLUTaxYear [int],
    @dtmMonthEndDate [datetime],
    @dtmMonthStartDate [datetime],
    @dtmPayDate [datetime],
    @lngMonthNumber [int]
AS
UPDATE [dbo].[tblPeriodMonth]
SET lngFKLUTaxYear = @lngFKLUTaxYear,
    dtmMonthEndDate = @dtmMonthEndDate,
    dtmMonthStartDate = @dtmMonthStartDate,
    dtmPayDate = @dtmPayDate,
    lngMonthNumber = @lngMonthNumber
WHERE lngPKPeriodMonth = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPeriodMonthByLUTaxYear]
    @lngFK [int]
AS
SELECT lngPKPeriodMonth,
       lngFKLUTaxYear,
       dtmMonthEndDate,
       dtmMonthStartDate,
       dtmPayDate,
       lngMonthNumber
FROM [dbo].[tblPeriodMonth]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPeriodMonthByLUTaxYear]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPeriodMonth]
WHERE lngFKLUTaxYear = @lngFK
GO
