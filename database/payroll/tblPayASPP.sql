-- tblPayASPP: the pay ASPP rows, with the procedures of clsDALPayASPP.

CREATE TABLE [dbo].[tblPayASPP](
    [lngPKPayASPP] [int] IDENTITY(1,1) NOT NULL,
    [dblBFKITDaysTaken] [float] NOT NULL DEFAULT 0,
    [dblKITDaysTakenThisPeriod] [float] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayASPP] PRIMARY KEY ([lngPKPayASPP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayASPP]
    @lngPK [int]
AS
SELECT lngPKPayASPP,
       lngFKPay
FROM [dbo].[tblPayASPP]
WHERE lngPKPayASPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayASPP]
AS
SELECT lngPKPayASPP,
       lngFKPay
FROM [dbo].[tblPayASPP]
GO

CREATE PROCEDURE [dbo].[spDelete1PayASPP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayASPP]
WHERE lngPKPayASPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayASPP]
AS
DELETE FROM [dbo].[tblPayASPP]
GO

CREATE PROCEDURE [dbo].[spInsertPayASPP]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayASPP] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayASPP]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayASPP]
SET lngFKPay = @lngFKPay
WHERE lngPKPayASPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayASPPByPay]
    @lngFK [int]
AS
SELECT lngPKPayASPP,
       lngFKPay
FROM [dbo].[tblPayASPP]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayASPPByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayASPP]
WHERE lngFKPay = @lngFK
GO
