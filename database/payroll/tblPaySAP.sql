-- tblPaySAP: the pay SAP rows, with the procedures of clsDALPaySAP.

CREATE TABLE [dbo].[tblPaySAP](
    [lngPKPaySAP] [int] IDENTITY(1,1) NOT NULL,
    [dblBFKITDays] [float] NOT NULL DEFAULT 0,
    [dblKITDays] [float] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPaySAP] PRIMARY KEY ([lngPKPaySAP])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PaySAP]
    @lngPK [int]
AS
SELECT lngPKPaySAP,
       lngFKPay
FROM [dbo].[tblPaySAP]
WHERE lngPKPaySAP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPaySAP]
AS
SELECT lngPKPaySAP,
       lngFKPay
FROM [dbo].[tblPaySAP]
GO

CREATE PROCEDURE [dbo].[spDelete1PaySAP]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPaySAP]
WHERE lngPKPaySAP = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPaySAP]
AS
DELETE FROM [dbo].[tblPaySAP]
GO

CREATE PROCEDURE [dbo].[spInsertPaySAP]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPaySAP] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePaySAP]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPaySAP]
SET lngFKPay = @lngFKPay
WHERE lngPKPaySAP = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaySAPByPay]
    @lngFK [int]
AS
SELECT lngPKPaySAP,
       lngFKPay
FROM [dbo].[tblPaySAP]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaySAPByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaySAP]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPaySAP, written as a subquery, gives the columns of
-- dstxPortalPaySAP.

CREATE PROCEDURE [dbo].[spxSelectPortalPaySAPByPay]
    @lngFKPay [int]
AS
SELECT lngPKPaySAP,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPaySAP]) AS vwPortalPaySAP
WHERE lngFKPay = @lngFKPay
GO
