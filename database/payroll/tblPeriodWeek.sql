-- tblPeriodWeek: the period week rows, with the procedures of clsDALPeriodWeek.

CREATE TABLE [dbo].[tblPeriodWeek](
    [lngPKPeriodWeek] [int] IDENTITY(1,1) NOT NULL,
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngWeekNumber] [int] NOT NULL DEFAULT 0,
    [dtmWeekStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKLUTaxYear] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPeriodWeek] PRIMARY KEY ([lngPKPeriodWeek])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PeriodWeek]
    @lngPK [int]
AS
SELECT lngPKPeriodWeek,
       lngFKLUTaxYear
FROM [dbo].[tblPeriodWeek]
WHERE lngPKPeriodWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPeriodWeek]
AS
SELECT lngPKPeriodWeek,
       lngFKLUTaxYear
FROM [dbo].[tblPeriodWeek]
GO

CREATE PROCEDURE [dbo].[spDelete1PeriodWeek]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPeriodWeek]
WHERE lngPKPeriodWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPeriodWeek]
AS
DELETE FROM [dbo].[tblPeriodWeek]
GO

CREATE PROCEDURE [dbo].[spInsertPeriodWeek]
    @lngFKLUTaxYear [int]
AS
INSERT INTO [dbo].[tblPeriodWeek] (lngFKLUTaxYear)
VALUES (@lngFKLUTaxYear)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePeriodWeek]
    @lngPK [int],
    @lngFKLUTaxYear [int]
AS
UPDATE [dbo].[tblPeriodWeek]
SET lngFKLUTaxYear = @lngFKLUTaxYear
WHERE lngPKPeriodWeek = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPeriodWeekByLUTaxYear]
    @lngFK [int]
AS
SELECT lngPKPeriodWeek,
       lngFKLUTaxYear
FROM [dbo].[tblPeriodWeek]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPeriodWeekByLUTaxYear]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPeriodWeek]
WHERE lngFKLUTaxYear = @lngFK
GO
