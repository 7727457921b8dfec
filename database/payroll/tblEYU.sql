-- tblEYU: an employee's earlier-year update amounts for a tax year, with the procedures of clsDALEYU.

CREATE TABLE [dbo].[tblEYU](
    [lngPKEYU] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUTaxYear] [int] NOT NULL DEFAULT 0,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    [dblSPP] [float] NOT NULL DEFAULT 0,
    [dblShPP] [float] NOT NULL DEFAULT 0,
    [dblEePenContsPaidUnderNPA] [float] NOT NULL DEFAULT 0,
    [dblEePenContsNotPaidUnderNPA] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEYU] PRIMARY KEY ([lngPKEYU])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EYU]
    @lngPK [int]
AS
SELECT lngPKEYU,
       lngFKEmployee,
       lngFKLUTaxYear,
       lngFKRTILog,
       dblSPP,
       dblShPP,
       dblEePenContsPaidUnderNPA,
       dblEePenContsNotPaidUnderNPA
FROM [dbo].[tblEYU]
WHERE lngPKEYU = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEYU]
AS
SELECT lngPKEYU,
       lngFKEmployee,
       lngFKLUTaxYear,
       lngFKRTILog,
       dblSPP,
       dblShPP,
       dblEePenContsPaidUnderNPA,
       dblEePenContsNotPaidUnderNPA
FROM [dbo].[tblEYU]
GO

CREATE PROCEDURE [dbo].[spDelete1EYU]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEYU]
WHERE lngPKEYU = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEYU]
AS
DELETE FROM [dbo].[tblEYU]
GO

CREATE PROCEDURE [dbo].[spInsertEYU]
    @lngFKEmployee [int],
    @lngFKLUTaxYear [int],
    @lngFKRTILog [int],
    @dblSPP [float],
    @dblShPP [float],
    @dblEePenContsPaidUnderNPA [float],
    @dblEePenContsNotPaidUnderNPA [float]
AS
INSERT INTO [dbo].[tblEYU] (lngFKEmployee, lngFKLUTaxYear, lngFKRTILog, dblSPP, dblShPP, dblEePenContsPaidUnderNPA, dblEePenContsNotPaidUnderNPA)
VALUES (@lngFKEmployee, @lngFKLUTaxYear, @lngFKRTILog, @dblSPP, @dblShPP, @dblEePenContsPaidUnderNPA, @dblEePenContsNotPaidUnderNPA)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEYU]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKLUTaxYear [int],
    @lngFKRTILog [int],
    @dblSPP [float],
    @dblShPP [float],
    @dblEePenContsPaidUnderNPA [float],
    @dblEePenContsNotPaidUnderNPA [float]
AS
UPDATE [dbo].[tblEYU]
SET lngFKEmployee = @lngFKEmployee,
    lngFKLUTaxYear = @lngFKLUTaxYear,
    lngFKRTILog = @lngFKRTILog,
    dblSPP = @dblSPP,
    dblShPP = @dblShPP,
    dblEePenContsPaidUnderNPA = @dblEePenContsPaidUnderNPA,
    dblEePenContsNotPaidUnderNPA = @dblEePenContsNotPaidUnderNPA
WHERE lngPKEYU = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEYUByEmployee]
    @lngFK [int]
AS
SELECT lngPKEYU,
       lngFKEmployee,
       lngFKLUTaxYear,
       lngFKRTILog,
       dblSPP,
       dblShPP,
       dblEePenContsPaidUnderNPA,
       dblEePenContsNotPaidUnderNPA
FROM [dbo].[tblEYU]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEYUByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEYU]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEYUByLUTaxYear]
    @lngFK [int]
AS
SELECT lngPKEYU,
       lngFKEmployee,
       lngFKLUTaxYear,
       lngFKRTILog,
       dblSPP,
       dblShPP,
       dblEePenContsPaidUnderNPA,
       dblEePenContsNotPaidUnderNPA
FROM [dbo].[tblEYU]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEYUByLUTaxYear]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEYU]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEYUByRTILog]
    @lngFK [int]
AS
SELECT lngPKEYU,
       lngFKEmployee,
       lngFKLUTaxYear,
       lngFKRTILog,
       dblSPP,
       dblShPP,
       dblEePenContsPaidUnderNPA,
       dblEePenContsNotPaidUnderNPA
FROM [dbo].[tblEYU]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEYUByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEYU]
WHERE lngFKRTILog = @lngFK
GO
