-- tblAutoEnrolHistory: the auto enrol history rows, with the procedures of clsDALAutoEnrolHistory.

CREATE TABLE [dbo].[tblAutoEnrolHistory](
    [lngPKAutoEnrolHistory] [int] IDENTITY(1,1) NOT NULL,
    [dtmCreated] [datetime] NOT NULL DEFAULT '19000101',
    [lngenmSubmissionStatus] [int] NOT NULL DEFAULT 0,
    [dtmModified] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPertinentDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKpay] [int] NOT NULL DEFAULT 0,
    [dtmTypeDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngAutoEnrolType] [int] NOT NULL DEFAULT 0,
    [lngenmLetterStatus] [int] NOT NULL DEFAULT 0,
    [dtmLetterSent] [datetime] NOT NULL DEFAULT '19000101',
    CONSTRAINT [lngPKAutoEnrolHistory] PRIMARY KEY ([lngPKAutoEnrolHistory])
)
GO

CREATE PROCEDURE [dbo].[spSelect1AutoEnrolHistory]
    @lngPK [int]
AS
SELECT lngPKAutoEnrolHistory,
       lngFKEmployee,
       lngFKpay,
       dtmTypeDate,
       lngAutoEnrolType,
       lngenmLetterStatus,
       dtmLetterSent
FROM [dbo].[tblAutoEnrolHistory]
WHERE lngPKAutoEnrolHistory = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllAutoEnrolHistory]
AS
SELECT lngPKAutoEnrolHistory,
       lngFKEmployee,
       lngFKpay,
       dtmTypeDate,
       lngAutoEnrolType,
       lngenmLetterStatus,
       dtmLetterSent
FROM [dbo].[tblAutoEnrolHistory]
GO

CREATE PROCEDURE [dbo].[spDelete1AutoEnrolHistory]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblAutoEnrolHistory]
WHERE lngPKAutoEnrolHistory = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllAutoEnrolHistory]
AS
DELETE FROM [dbo].[tblAutoEnrolHistory]
GO

CREATE PROCEDURE [dbo].[spInsertAutoEnrolHistory]
    @lngFKEmployee [int],
    @lngFKpay [int],
    @dtmTypeDate [datetime],
    @lngAutoEnrolType [int],
    @lngenmLetterStatus [int],
    @dtmLetterSent [datetime]
AS
INSERT INTO [dbo].[tblAutoEnrolHistory] (lngFKEmployee, lngFKpay, dtmTypeDate, lngAutoEnrolType, lngenmLetterStatus, dtmLetterSent)
VALUES (@lngFKEmployee, @lngFKpay, @dtmTypeDate, @lngAutoEnrolType, @lngenmLetterStatus, @dtmLetterSent)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateAutoEnrolHistory]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKpay [int],
    @dtmTypeDate [datetime],
    @lngAutoEnrolType [int],
    @lngenmLetterStatus [int],
    @dtmLetterSent [datetime]
AS
UPDATE [dbo].[tblAutoEnrolHistory]
SET lngFKEmployee = @lngFKEmployee,
    lngFKpay = @lngFKpay,
    dtmTypeDate = @dtmTypeDate,
    lngAutoEnrolType = @lngAutoEnrolType,
    lngenmLetterStatus = @lngenmLetterStatus,
    dtmLetterSent = @dtmLetterSent
WHERE lngPKAutoEnrolHistory = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAutoEnrolHistoryByEmployee]
    @lngFK [int]
AS
SELECT lngPKAutoEnrolHistory,
       lngFKEmployee,
       lngFKpay,
       dtmTypeDate,
       lngAutoEnrolType,
       lngenmLetterStatus,
       dtmLetterSent
FROM [dbo].[tblAutoEnrolHistory]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForAutoEnrolHistoryBypay]
    @lngFK [int]
AS
SELECT lngPKAutoEnrolHistory,
       lngFKEmployee,
       lngFKpay,
       dtmTypeDate,
       lngAutoEnrolType,
       lngenmLetterStatus,
       dtmLetterSent
FROM [dbo].[tblAutoEnrolHistory]
WHERE lngFKpay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAutoEnrolHistoryByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAutoEnrolHistory]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForAutoEnrolHistoryBypay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblAutoEnrolHistory]
WHERE lngFKpay = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectAutoEnrolHistoryByFKCompanyAndType]
    @lngFKCompany [int],
    @lngAutoEnrolType [int]
AS
SELECT h.*
FROM [dbo].[tblAutoEnrolHistory] h
INNER JOIN [dbo].[tblEmployee] e ON e.lngPKEmployee = h.lngFKEmployee
WHERE e.lngFKCompany = @lngFKCompany AND h.lngAutoEnrolType = @lngAutoEnrolType
GO
