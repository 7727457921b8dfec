-- tblActivityDetail: the activity detail rows, with the procedures of clsDALActivityDetail.

CREATE TABLE [dbo].[tblActivityDetail](
    [lngPKActivityDetail] [int] IDENTITY(1,1) NOT NULL,
    [lngFKActivity] [int] NOT NULL DEFAULT 0,
    [lngFKAssignedTo] [int] NOT NULL DEFAULT 0,
    [dtmCreated] [datetime] NOT NULL DEFAULT '19000101',
    [dtmEnd] [datetime] NOT NULL DEFAULT '19000101',
    [dtmStart] [datetime] NOT NULL DEFAULT '19000101',
    [lngenmProgress] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKActivityDetail] PRIMARY KEY ([lngPKActivityDetail])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ActivityDetail]
    @lngPK [int]
AS
SELECT lngPKActivityDetail,
       lngFKActivity,
       lngFKAssignedTo,
       dtmCreated,
       dtmEnd,
       dtmStart,
       lngenmProgress
FROM [dbo].[tblActivityDetail]
WHERE lngPKActivityDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllActivityDetail]
AS
SELECT lngPKActivityDetail,
       lngFKActivity,
       lngFKAssignedTo,
       dtmCreated,
       dtmEnd,
       dtmStart,
       lngenmProgress
FROM [dbo].[tblActivityDetail]
GO

CREATE PROCEDURE [dbo].[spDelete1ActivityDetail]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblActivityDetail]
WHERE lngPKActivityDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllActivityDetail]
AS
DELETE FROM [dbo].[tblActivityDetail]
GO

CREATE PROCEDURE [dbo].[spInsertActivityDetail]
    @lngFKActivity [int],
    @lngFKAssignedTo [int],
    @dtmCreated [datetime],
    @dtmEnd [datetime],
    @dtmStart [datetime],
    @lngenmProgress [int]
AS
INSERT INTO [dbo].[tblActivityDetail] (lngFKActivity, lngFKAssignedTo, dtmCreated, dtmEnd, dtmStart, lngenmProgress)
VALUES (@lngFKActivity, @lngFKAssignedTo, @dtmCreated, @dtmEnd, @dtmStart, @lngenmProgress)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateActivityDetail]
    @lngPK [int],
    @lngFKActivity [int],
    @lngFKAssignedTo [int],
    @dtmCreated [datetime],
    @dtmEnd [datetime],
    @dtmStart [datetime],
    @lngenmProgress [int]
AS
UPDATE [dbo].[tblActivityDetail]
SET lngFKActivity = @lngFKActivity,
    lngFKAssignedTo = @lngFKAssignedTo,
    dtmCreated = @dtmCreated,
    dtmEnd = @dtmEnd,
    dtmStart = @dtmStart,
    lngenmProgress = @lngenmProgress
WHERE lngPKActivityDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityDetailByActivity]
    @lngFK [int]
AS
SELECT lngPKActivityDetail,
       lngFKActivity,
       lngFKAssignedTo,
       dtmCreated,
       dtmEnd,
       dtmStart,
       lngenmProgress
FROM [dbo].[tblActivityDetail]
WHERE lngFKActivity = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForActivityDetailByAssignedTo]
    @lngFK [int]
AS
SELECT lngPKActivityDetail,
       lngFKActivity,
       lngFKAssignedTo,
       dtmCreated,
       dtmEnd,
       dtmStart,
       lngenmProgress
FROM [dbo].[tblActivityDetail]
WHERE lngFKAssignedTo = @lngFK
GO
