-- tblPaySPP: the pay SPP rows, with the procedures of clsDALPaySPP.

CREATE TABLE [dbo].[tblPaySPP](
    [lngPKPaySPP] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPaySPP] PRIMARY KEY ([lngPKPaySPP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PaySPP]
    @lngPK [int]
AS
SELECT lngPKPaySPP,
       lngFKPay
FROM [dbo].[tblPaySPP]
WHERE lngPKPaySPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPaySPP]
AS
SELECT lngPKPaySPP,
       lngFKPay
FROM [dbo].[tblPaySPP]
GO

CREATE PROCEDURE [dbo].[spDelete1PaySPP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPaySPP]
WHERE lngPKPaySPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPaySPP]
AS
DELETE FROM [dbo].[tblPaySPP]
GO

CREATE PROCEDURE [dbo].[spInsertPaySPP]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPaySPP] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePaySPP]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPaySPP]
SET lngFKPay = @lngFKPay
WHERE lngPKPaySPP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaySPPByPay]
    @lngFK [int]
AS
SELECT lngPKPaySPP,
       lngFKPay
FROM [dbo].[tblPaySPP]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaySPPByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaySPP]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPaySPP, written as a subquery, gives the columns of
-- dstxPortalPaySPP.

CREATE PROCEDURE [dbo].[spxSelectPortalPaySPPByPay]
    @lngFKPay [int]
AS
SELECT lngPKPaySPP,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPaySPP]) AS vwPortalPaySPP
WHERE lngFKPay = @lngFKPay
GO
