-- tblPaySMP: the pay SMP rows, with the procedures of clsDALPaySMP.

CREATE TABLE [dbo].[tblPaySMP](
    [lngPKPaySMP] [int] IDENTITY(1,1) NOT NULL,
    [dblBFKITDays] [float] NOT NULL DEFAULT 0,
    [dblKITDays] [float] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPaySMP] PRIMARY KEY ([lngPKPaySMP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PaySMP]
    @lngPK [int]
AS
SELECT lngPKPaySMP,
       lngFKPay
FROM [dbo].[tblPaySMP]
WHERE lngPKPaySMP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPaySMP]
AS
SELECT lngPKPaySMP,
       lngFKPay
FROM [dbo].[tblPaySMP]
GO

CREATE PROCEDURE [dbo].[spDelete1PaySMP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPaySMP]
WHERE lngPKPaySMP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPaySMP]
AS
DELETE FROM [dbo].[tblPaySMP]
GO

CREATE PROCEDURE [dbo].[spInsertPaySMP]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPaySMP] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePaySMP]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPaySMP]
SET lngFKPay = @lngFKPay
WHERE lngPKPaySMP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaySMPByPay]
    @lngFK [int]
AS
SELECT lngPKPaySMP,
       lngFKPay
FROM [dbo].[tblPaySMP]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaySMPByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaySMP]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPaySMP, written as a subquery, gives the columns of
-- dstxPortalPaySMP.

CREATE PROCEDURE [dbo].[spxSelectPortalPaySMPByPay]
    @lngFK [int]
AS
SELECT lngPKPaySMP,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPaySMP]) AS vwPortalPaySMP
WHERE lngFKPay = @lngFK
GO
