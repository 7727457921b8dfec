-- tblPay: the pay rows, with the procedures of clsDALPay.

CREATE TABLE [dbo].[tblPay](
    [lngPKPay] [int] IDENTITY(1,1) NOT NULL,
    [lngFKDepartment] [int] NOT NULL DEFAULT 0,
    [lngFKDivision] [int] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKLUPaymentMethod] [int] NOT NULL DEFAULT 0,
    [lngFKLUTaxYear] [int] NOT NULL DEFAULT 0,
    [lngFKLocation] [int] NOT NULL DEFAULT 0,
    [lngFKPayBackProcessFirst] [int] NOT NULL DEFAULT 0,
    [lngFKPayBackProcessNext] [int] NOT NULL DEFAULT 0,
    [lngFKPayBackProcessPrevious] [int] NOT NULL DEFAULT 0,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    [lngTaxWM] [int] NOT NULL DEFAULT 0,
    [dblGrossPay] [float] NOT NULL DEFAULT 0,
    [dblCISDeduction] [float] NOT NULL DEFAULT 0,
    [lngPayStatus] [int] NOT NULL DEFAULT 0,
    [lngPayWM] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [dtmPayDate] [datetime] NOT NULL DEFAULT '19000101',
    [dblNetPay] [float] NOT NULL DEFAULT 0,
    [dblBasicHrs] [float] NOT NULL DEFAULT 0,
    [dblErNICReinvestment] [float] NOT NULL DEFAULT 0,
    [dblErNICSaving] [float] NOT NULL DEFAULT 0,
    [dblQualifyingEarnings] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPay] PRIMARY KEY ([lngPKPay])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Pay]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngPKPay = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPay]
AS
SELECT *
FROM [dbo].[tblPay]
GO

CREATE PROCEDURE [dbo].[spDelete1Pay]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngPKPay = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPay]
AS
DELETE FROM [dbo].[tblPay]
GO

CREATE PROCEDURE [dbo].[spInsertPay]
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKEmployee [int],
    @lngFKLUNICode [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUPaymentMethod [int],
    @lngFKLUTaxYear [int],
    @lngFKLocation [int],
    @lngFKPayBackProcessFirst [int],
    @lngFKPayBackProcessNext [int],
    @lngFKPayBackProcessPrevious [int],
    @lngFKRTILog [int],
    @lngTaxWM [int],
    @dblGrossPay [float],
    @dblCISDeduction [float],
    @lngPayStatus [int],
    @lngPayWM [int],
    @lngFKCompany [int],
    @dtmPayDate [datetime],
    @dblNetPay [float]
AS
INSERT INTO [dbo].[tblPay] (lngFKDepartment, lngFKDivision, lngFKEmployee, lngFKLUNICode, lngFKLUPayFrequency, lngFKLUPaymentMethod, lngFKLUTaxYear, lngFKLocation, lngFKPayBackProcessFirst, lngFKPayBackProcessNext, lngFKPayBackProcessPrevious, lngFKRTILog, lngTaxWM, dblGrossPay, dblCISDeduction, lngPayStatus, lngPayWM, lngFKCompany, dtmPayDate, dblNetPay)
VALUES (@lngFKDepartment, @lngFKDivision, @lngFKEmployee, @lngFKLUNICode, @lngFKLUPayFrequency, @lngFKLUPaymentMethod, @lngFKLUTaxYear, @lngFKLocation, @lngFKPayBackProcessFirst, @lngFKPayBackProcessNext, @lngFKPayBackProcessPrevious, @lngFKRTILog, @lngTaxWM, @dblGrossPay, @dblCISDeduction, @lngPayStatus, @lngPayWM, @lngFKCompany, @dtmPayDate, @dblNetPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePay]
    @lngPK [int],
    @lngFKDepartment [int],
    @lngFKDivision [int],
    @lngFKEmployee [int],
    @lngFKLUNICode [int],
    @lngFKLUPayFrequency [int],
    @lngFKLUPaymentMethod [int],
    @lngFKLUTaxYear [int],
    @lngFKLocation [int],
    @lngFKPayBackProcessFirst [int],
    @lngFKPayBackProcessNext [int],
    @lngFKPayBackProcessPrevious [int],
    @lngFKRTILog [int],
    @lngTaxWM [int],
    @dblGrossPay [float],
    @dblCISDeduction [float],
    @lngPayStatus [int],
    @lngPayWM [int],
    @lngFKCompany [int],
    @dtmPayDate [datetime],
    @dblNetPay [float]
AS
UPDATE [dbo].[tblPay]
SET lngFKDepartment = @lngFKDepartment,
    lngFKDivision = @lngFKDivision,
    lngFKEmployee = @lngFKEmployee,
    lngFKLUNICode = @lngFKLUNICode,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKLUPaymentMethod = @lngFKLUPaymentMethod,
    lngFKLUTaxYear = @lngFKLUTaxYear,
    lngFKLocation = @lngFKLocation,
    lngFKPayBackProcessFirst = @lngFKPayBackProcessFirst,
    lngFKPayBackProcessNext = @lngFKPayBackProcessNext,
    lngFKPayBackProcessPrevious = @lngFKPayBackProcessPrevious,
    lngFKRTILog = @lngFKRTILog,
    lngTaxWM = @lngTaxWM,
    dblGrossPay = @dblGrossPay,
    dblCISDeduction = @dblCISDeduction,
    lngPayStatus = @lngPayStatus,
    lngPayWM = @lngPayWM,
    lngFKCompany = @lngFKCompany,
    dtmPayDate = @dtmPayDate,
    dblNetPay = @dblNetPay
WHERE lngPKPay = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByDepartment]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByDivision]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByLUTaxYear]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByLocation]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayByLUPayFrequencyAndTaxWM]
    @lngFK [int],
    @lngTaxWM [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngTaxWM = @lngTaxWM
GO

CREATE PROCEDURE [dbo].[spxSelectCountPayRecordsClosedByCompany]
    @lngPKCompany [int],
    @lngStartPayPeriod [int],
    @lngEndPayPeriod [int]
AS
SELECT COUNT(*) FROM [dbo].[tblPay] p
INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
WHERE e.lngFKCompany = @lngPKCompany AND p.lngPayStatus = 3 AND p.lngPayWM BETWEEN @lngStartPayPeriod AND @lngEndPayPeriod
GO

CREATE PROCEDURE [dbo].[spxSelectPayMostPopularPayPeriod]
    @lngFKLUPayFrequency [int],
    @lngFKCompany [int],
    @lngFKDivision [int],
    @lngFKDepartment [int],
    @lngFKLocation [int],
    @lngPKEmployee [int]
AS
SELECT TOP 1 x.lngLastPayWM, COUNT(*) AS lngNumberOfEmployees
FROM (SELECT p.lngFKEmployee, MAX(p.lngPayWM) AS lngLastPayWM
    FROM [dbo].[tblPay] p
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
    WHERE p.lngFKLUPayFrequency = @lngFKLUPayFrequency AND (@lngFKCompany = 0 OR e.lngFKCompany = @lngFKCompany)
        AND (@lngFKDivision = 0 OR e.lngFKDivision = @lngFKDivision) AND (@lngFKDepartment = 0 OR e.lngFKDepartment = @lngFKDepartment)
        AND (@lngFKLocation = 0 OR e.lngFKLocation = @lngFKLocation) AND (@lngPKEmployee = 0 OR e.lngPKEmployee = @lngPKEmployee)
    GROUP BY p.lngFKEmployee) x
GROUP BY x.lngLastPayWM
ORDER BY COUNT(*) DESC, x.lngLastPayWM DESC
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusClosedByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusNoneByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 0
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenandPaidByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 2
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 1
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusOpenedandBackProcessedByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 8
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusPayPeriodNextNotAdvancePeriodByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 9
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpChangedByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 5
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndEmpPayFreqChangedByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 6
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSavedAndPayParamChangedByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 7
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByDepartment]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDepartment = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByDivision]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKDivision = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByEmployee]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKEmployee = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByLUNICode]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUNICode = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByLUPaymentMethod]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPaymentMethod = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByLUTaxYear]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUTaxYear = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByLocation]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLocation = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessFirst]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessFirst = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessNext]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessNext = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByPayBackProcessPrevious]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKPayBackProcessPrevious = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectPayForPayStatusSupersededByFKForPayByRTILog]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKRTILog = @lngFK AND lngPayStatus = 4
GO

CREATE PROCEDURE [dbo].[spxSelectStatusClosedByFKForPayByLUPayFrequencyAndTaxWM]
    @lngFK [int],
    @lngTaxWM [int]
AS
SELECT *
FROM [dbo].[tblPay]
WHERE lngFKLUPayFrequency = @lngFK AND lngTaxWM = @lngTaxWM AND lngPayStatus = 3
GO

CREATE PROCEDURE [dbo].[spxSelectPortalPayByEmployee]
    @lngFKEmployee [int]
AS
SELECT *
FROM (SELECT p.lngPKPay, p.lngFKEmployee, p.lngFKLUPayFrequency, p.lngTaxWM, p.lngPayWM, p.dtmPayDate, p.lngPayStatus, p.dblGrossPay, p.dblNetPay, e.lngWPKEmployee, e.lngFKCompany
    FROM [dbo].[tblPay] p
    INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee) AS vwPortalPay
WHERE lngFKEmployee = @lngFKEmployee ORDER BY dtmPayDate
GO

CREATE PROCEDURE [dbo].[spxSelectPayByFKCompany]
    @lngFKCompany [int]
AS
SELECT p.*
FROM [dbo].[tblPay] p
INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = p.lngFKEmployee
WHERE e.lngFKCompany = @lngFKCompany
GO
