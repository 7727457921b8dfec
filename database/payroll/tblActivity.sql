-- tblActivity: the activity rows, with the procedures of clsDALActivity.

CREATE TABLE [dbo].[tblActivity](
    [lngPKActivity] [int] IDENTITY(1,1) NOT NULL,
    [lngFKAssignedTo] [int] NOT NULL DEFAULT 0,
    [lngFKCreatedBy] [int] NOT NULL DEFAULT 0,
    [lngFKLUActivityGroup] [int] NOT NULL DEFAULT 0,
    [lngFKLUActivityType] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [lngFKOwner] [int] NOT NULL DEFAULT 0,
    [blnRecurringActivity] [bit] NOT NULL DEFAULT 0,
    [dblActualDuration] [float] NOT NULL DEFAULT 0,
    [dblEstimatedDuration] [float] NOT NULL DEFAULT 0,
    [dtmActualEnd] [datetime] NOT NULL DEFAULT '19000101',
    [dtmActualStart] [datetime] NOT NULL DEFAULT '19000101',
    [dtmCreatedOn] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDueDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmModifiedOn] [datetime] NOT NULL DEFAULT '19000101',
    [dtmPayslipDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngDayInMonth] [int] NOT NULL DEFAULT 0,
    [lngPayWM] [int] NOT NULL DEFAULT 0,
    [lngenmAction] [int] NOT NULL DEFAULT 0,
    [lngenmDayOfWeek] [int] NOT NULL DEFAULT 0,
    [lngenmProgress] [int] NOT NULL DEFAULT 0,
    [lngenmRecurringType] [int] NOT NULL DEFAULT 0,
    [lngenmState] [int] NOT NULL DEFAULT 0,
    [lngenmWeekInMonth] [int] NOT NULL DEFAULT 0,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [strSubject] [nvarchar](255) NOT NULL DEFAULT '',
    [strTaxYear] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKActivity] PRIMARY KEY ([lngPKActivity])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Activity]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngPKActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllActivity]
AS
SELECT *
FROM [dbo].[tblActivity]
GO

CREATE PROCEDURE [dbo].[spDelete1Activity]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngPKActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllActivity]
AS
DELETE FROM [dbo].[tblActivity]
GO

CREATE PROCEDURE [dbo].[spInsertActivity]
    @lngFKAssignedTo [int],
    @lngFKCreatedBy [int],
    @lngFKLUActivityGroup [int],
    @lngFKLUActivityType [int],
    @lngFKLUPayFrequency [int],
    @lngFKOwner [int],
    @blnRecurringActivity [bit],
    @dblActualDuration [float],
    @dblEstimatedDuration [float],
    @dtmActualEnd [datetime],
    @dtmActualStart [datetime],
    @dtmCreatedOn [datetime],
    @dtmDueDate [datetime],
    @dtmModifiedOn [datetime],
    @dtmPayslipDate [datetime],
    @lngDayInMonth [int],
    @lngPayWM [int],
    @lngenmAction [int],
    @lngenmDayOfWeek [int],
    @lngenmProgress [int],
    @lngenmRecurringType [int],
    @lngenmState [int],
    @lngenmWeekInMonth [int],
    @strDescription [nvarchar](255),
    @strSubject [nvarchar](255),
    @strTaxYear [nvarchar](255)
AS
INSERT INTO [dbo].[tblActivity] (lngFKAssignedTo, lngFKCreatedBy, lngFKLUActivityGroup, lngFKLUActivityType, lngFKLUPayFrequency, lngFKOwner, blnRecurringActivity, dblActualDuration, dblEstimatedDuration, dtmActualEnd, dtmActualStart, dtmCreatedOn, dtmDueDate, dtmModifiedOn, dtmPayslipDate, lngDayInMonth, lngPayWM, lngenmAction, lngenmDayOfWeek, lngenmProgress, lngenmRecurringType, lngenmState, lngenmWeekInMonth, strDescription, strSubject, strTaxYear)
VALUES (@lngFKAssignedTo, @lngFKCreatedBy, @lngFKLUActivityGroup, @lngFKLUActivityType, @lngFKLUPayFrequency, @lngFKOwner, @blnRecurringActivity, @dblActualDuration, @dblEstimatedDuration, @dtmActualEnd, @dtmActualStart, @dtmCreatedOn, @dtmDueDate, @dtmModifiedOn, @dtmPayslipDate, @lngDayInMonth, @lngPayWM, @lngenmAction, @lngenmDayOfWeek, @lngenmProgress, @lngenmRecurringType, @lngenmState, @lngenmWeekInMonth, @strDescription, @strSubject, @strTaxYear)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateActivity]
    @lngPK [int],
    @lngFKAssignedTo [int],
    @lngFKCreatedBy [int],
    @lngFKLUActivityGroup [int],
    @lngFKLUActivityType [int],
    @lngFKLUPayFrequency [int],
    @lngFKOwner [int],
    @blnRecurringActivity [bit],
    @dblActualDuration [float],
    @dblEstimatedDuration [float],
    @dtmActualEnd [datetime],
    @dtmActualStart [datetime],
    @dtmCreatedOn [datetime],
    @dtmDueDate [datetime],
    @dtmModifiedOn [datetime],
    @dtmPayslipDate [datetime],
    @lngDayInMonth [int],
    @lngPayWM [int],
    @lngenmAction [int],
    @lngenmDayOfWeek [int],
    @lngenmProgress [int],
    @lngenmRecurringType [int],
    @lngenmState [int],
    @lngenmWeekInMonth [int],
    @strDescription [nvarchar](255),
    @strSubject [nvarchar](255),
    @strTaxYear [nvarchar](255)
AS
UPDATE [dbo].[tblActivity]
SET lngFKAssignedTo = @lngFKAssignedTo,
    lngFKCreatedBy = @lngFKCreatedBy,
    lngFKLUActivityGroup = @lngFKLUActivityGroup,
    lngFKLUActivityType = @lngFKLUActivityType,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    lngFKOwner = @lngFKOwner,
    blnRecurringActivity = @blnRecurringActivity,
    dblActualDuration = @dblActualDuration,
    dblEstimatedDuration = @dblEstimatedDuration,
    dtmActualEnd = @dtmActualEnd,
    dtmActualStart = @dtmActualStart,
    dtmCreatedOn = @dtmCreatedOn,
    dtmDueDate = @dtmDueDate,
    dtmModifiedOn = @dtmModifiedOn,
    dtmPayslipDate = @dtmPayslipDate,
    lngDayInMonth = @lngDayInMonth,
    lngPayWM = @lngPayWM,
    lngenmAction = @lngenmAction,
    lngenmDayOfWeek = @lngenmDayOfWeek,
    lngenmProgress = @lngenmProgress,
    lngenmRecurringType = @lngenmRecurringType,
    lngenmState = @lngenmState,
    lngenmWeekInMonth = @lngenmWeekInMonth,
    strDescription = @strDescription,
    strSubject = @strSubject,
    strTaxYear = @strTaxYear
WHERE lngPKActivity = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityByAssignedTo]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngFKAssignedTo = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityByCreatedBy]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngFKCreatedBy = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityByLUActivityGroup]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngFKLUActivityGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityByLUActivityType]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngFKLUActivityType = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityByLUPayFrequency]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityByOwner]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblActivity]
WHERE lngFKOwner = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForActivityByAssignedTo]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngFKAssignedTo = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForActivityByCreatedBy]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngFKCreatedBy = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForActivityByLUActivityGroup]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngFKLUActivityGroup = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForActivityByLUActivityType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngFKLUActivityType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForActivityByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForActivityByOwner]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblActivity]
WHERE lngFKOwner = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectLastActivityWithCompanyName]
    @lngFKUser [int],
    @lngFKCompany [int],
    @lngFKLUActivityType [int]
AS
SELECT TOP 1 *
FROM (SELECT a.*, ca.lngFKCompany, c.strCompanyName, c.lngFKSection
    FROM [dbo].[tblActivity] a
    LEFT JOIN [dbo].[tblCompanyActivity] ca ON ca.lngFKActivity = a.lngPKActivity
    LEFT JOIN [dbo].[tblCompany] c ON c.lngPKCompany = ca.lngFKCompany) AS vwActivityWithCompanyName
WHERE (@lngFKUser = 0 OR lngFKAssignedTo = @lngFKUser) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
    AND (@lngFKLUActivityType = 0 OR lngFKLUActivityType = @lngFKLUActivityType)
ORDER BY lngPKActivity DESC
GO

CREATE PROCEDURE [dbo].[spxSelectLatestActivityByCompanyAndActivityType]
    @lngFKCompany [int],
    @lngFKLUActivityType [int]
AS
SELECT TOP 1 a.*
FROM [dbo].[tblActivity] a
INNER JOIN [dbo].[tblCompanyActivity] ca ON ca.lngFKActivity = a.lngPKActivity
WHERE ca.lngFKCompany = @lngFKCompany AND a.lngFKLUActivityType = @lngFKLUActivityType
ORDER BY a.dtmDueDate DESC, a.lngPKActivity DESC
GO

CREATE PROCEDURE [dbo].[spxSelectActivityWithCompanyName]
    @lngFKUser [int],
    @lngFKCompany [int],
    @lngFKLUActivityType [int]
AS
SELECT *
FROM (SELECT a.*, ca.lngFKCompany, c.strCompanyName, c.lngFKSection
    FROM [dbo].[tblActivity] a
    LEFT JOIN [dbo].[tblCompanyActivity] ca ON ca.lngFKActivity = a.lngPKActivity
    LEFT JOIN [dbo].[tblCompany] c ON c.lngPKCompany = ca.lngFKCompany) AS vwActivityWithCompanyName
WHERE (@lngFKUser = 0 OR lngFKAssignedTo = @lngFKUser) AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
    AND (@lngFKLUActivityType = 0 OR lngFKLUActivityType = @lngFKLUActivityType)
ORDER BY dtmDueDate
GO

CREATE PROCEDURE [dbo].[spxSelectActivitiesForKPIs]
AS
SELECT a.lngenmProgress, a.lngenmState, COUNT(*) AS lngCount
FROM [dbo].[tblActivity] a
GROUP BY a.lngenmProgress, a.lngenmState
GO

CREATE PROCEDURE [dbo].[spxSelectUserActivityWithCompanyName]
    @lngFKUser [int],
    @lngFKCompany [int],
    @lngFKLUActivityType [int]
AS
SELECT *
FROM (SELECT a.*, ca.lngFKCompany, c.strCompanyName, c.lngFKSection
    FROM [dbo].[tblActivity] a
    LEFT JOIN [dbo].[tblCompanyActivity] ca ON ca.lngFKActivity = a.lngPKActivity
    LEFT JOIN [dbo].[tblCompany] c ON c.lngPKCompany = ca.lngFKCompany) AS vwActivityWithCompanyName
WHERE (lngFKAssignedTo = @lngFKUser OR lngFKOwner = @lngFKUser)
    AND (@lngFKCompany = 0 OR lngFKCompany = @lngFKCompany)
    AND (@lngFKLUActivityType = 0 OR lngFKLUActivityType = @lngFKLUActivityType)
ORDER BY dtmDueDate
GO

CREATE PROCEDURE [dbo].[spxSelectUserActivitiesForKPIs]
    @lngFKUser [int],
    @lngFKCompany [int],
    @lngFKLUActivityType [int]
AS
SELECT a.lngenmProgress, a.lngenmState, COUNT(*) AS lngCount
FROM [dbo].[tblActivity] a
WHERE (a.lngFKAssignedTo = @lngFKUser OR a.lngFKOwner = @lngFKUser)
    AND (@lngFKCompany = 0 OR EXISTS (SELECT 1 FROM [dbo].[tblCompanyActivity] ca WHERE ca.lngFKActivity = a.lngPKActivity AND ca.lngFKCompany = @lngFKCompany))
    AND (@lngFKLUActivityType = 0 OR a.lngFKLUActivityType = @lngFKLUActivityType)
GROUP BY a.lngenmProgress, a.lngenmState
GO
