-- tblLUActivityType: the LU activity type rows, with the procedures of clsDALLUActivityType.

CREATE TABLE [dbo].[tblLUActivityType](
    [lngPKLUActivityType] [int] IDENTITY(1,1) NOT NULL,
    [lngPositionRelativeToPayslipDate] [int] NOT NULL DEFAULT 0,
    [lngenmRescheduleAction] [int] NOT NULL DEFAULT 0,
    [lngenmDefaultAction] [int] NOT NULL DEFAULT 0,
    [strActivityTypeName] [nvarchar](255) NOT NULL DEFAULT '',
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUActivityType] PRIMARY KEY ([lngPKLUActivityType])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUActivityType]
    @lngPK [int]
AS
SELECT lngPKLUActivityType,
       lngPositionRelativeToPayslipDate,
       lngenmRescheduleAction,
       lngenmDefaultAction,
       strActivityTypeName
FROM [dbo].[tblLUActivityType]
WHERE lngPKLUActivityType = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUActivityType]
AS
SELECT lngPKLUActivityType,
       lngPositionRelativeToPayslipDate,
       lngenmRescheduleAction,
       lngenmDefaultAction,
       strActivityTypeName
FROM [dbo].[tblLUActivityType]
GO

CREATE PROCEDURE [dbo].[spDelete1LUActivityType]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUActivityType]
WHERE lngPKLUActivityType = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUActivityType]
AS
DELETE FROM [dbo].[tblLUActivityType]
GO

CREATE PROCEDURE [dbo].[spInsertLUActivityType]
    @lngPositionRelativeToPayslipDate [int],
    @lngenmRescheduleAction [int],
    @lngenmDefaultAction [int],
    @strActivityTypeName [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUActivityType] (lngPositionRelativeToPayslipDate, lngenmRescheduleAction, lngenmDefaultAction, strActivityTypeName)
VALUES (@lngPositionRelativeToPayslipDate, @lngenmRescheduleAction, @lngenmDefaultAction, @strActivityTypeName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUActivityType]
    @lngPK [int],
    @lngPositionRelativeToPayslipDate [int],
    @lngenmRescheduleAction [int],
    @lngenmDefaultAction [int],
    @strActivityTypeName [nvarchar](255)
AS
UPDATE [dbo].[tblLUActivityType]
SET lngPositionRelativeToPayslipDate = @lngPositionRelativeToPayslipDate,
    lngenmRescheduleAction = @lngenmRescheduleAction,
    lngenmDefaultAction = @lngenmDefaultAction,
    strActivityTypeName = @strActivityTypeName
WHERE lngPKLUActivityType = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectLUActivityTypeKeyFields]
AS
SELECT *
FROM (SELECT lngPKLUActivityType, strActivityTypeName
    FROM [dbo].[tblLUActivityType]) AS vwLUActivityTypeKeyFields
ORDER BY strActivityTypeName
GO
