-- tblPayHoliday: the pay holiday rows, with the procedures of clsDALPayHoliday.

CREATE TABLE [dbo].[tblPayHoliday](
    [lngPKPayHoliday] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayHoliday] PRIMARY KEY ([lngPKPayHoliday])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayHoliday]
    @lngPK [int]
AS
SELECT lngPKPayHoliday,
       lngFKPay
FROM [dbo].[tblPayHoliday]
WHERE lngPKPayHoliday = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayHoliday]
AS
SELECT lngPKPayHoliday,
       lngFKPay
FROM [dbo].[tblPayHoliday]
GO

CREATE PROCEDURE [dbo].[spDelete1PayHoliday]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayHoliday]
WHERE lngPKPayHoliday = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayHoliday]
AS
DELETE FROM [dbo].[tblPayHoliday]
GO

CREATE PROCEDURE [dbo].[spInsertPayHoliday]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayHoliday] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayHoliday]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayHoliday]
SET lngFKPay = @lngFKPay
WHERE lngPKPayHoliday = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayHolidayByPay]
    @lngFK [int]
AS
SELECT lngPKPayHoliday,
       lngFKPay
FROM [dbo].[tblPayHoliday]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayHolidayByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayHoliday]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPayHoliday, written as a subquery, gives the columns of
-- dstxPortalPayHoliday.

CREATE PROCEDURE [dbo].[spxSelectPortalPayHolidayByPay]
    @lngFKPay [int]
AS
SELECT lngPKPayHoliday,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPayHoliday]) AS vwPortalPayHoliday
WHERE lngFKPay = @lngFKPay
GO
