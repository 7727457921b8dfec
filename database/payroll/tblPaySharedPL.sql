-- tblPaySharedPL: the pay shared PL rows, with the procedures of clsDALPaySharedPL.

CREATE TABLE [dbo].[tblPaySharedPL](
    [lngPKPaySharedPL] [int] IDENTITY(1,1) NOT NULL,
    [dblBFSplitDaysTaken] [float] NOT NULL DEFAULT 0,
    [dblSplitDaysTakenThisPeriod] [float] NOT NULL DEFAULT 0,
    [lngFKPartnerDetails] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPaySharedPL] PRIMARY KEY ([lngPKPaySharedPL])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PaySharedPL]
    @lngPK [int]
AS
SELECT lngPKPaySharedPL,
       lngFKPartnerDetails,
       lngFKPay
FROM [dbo].[tblPaySharedPL]
WHERE lngPKPaySharedPL = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPaySharedPL]
AS
SELECT lngPKPaySharedPL,
       lngFKPartnerDetails,
       lngFKPay
FROM [dbo].[tblPaySharedPL]
GO

CREATE PROCEDURE [dbo].[spDelete1PaySharedPL]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPaySharedPL]
WHERE lngPKPaySharedPL = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPaySharedPL]
AS
DELETE FROM [dbo].[tblPaySharedPL]
GO

CREATE PROCEDURE [dbo].[spInsertPaySharedPL]
    @lngFKPartnerDetails [int],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPaySharedPL] (lngFKPartnerDetails, lngFKPay)
VALUES (@lngFKPartnerDetails, @lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePaySharedPL]
    @lngPK [int],
    @lngFKPartnerDetails [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPaySharedPL]
SET lngFKPartnerDetails = @lngFKPartnerDetails,
    lngFKPay = @lngFKPay
WHERE lngPKPaySharedPL = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaySharedPLByPartnerDetails]
    @lngFK [int]
AS
SELECT lngPKPaySharedPL,
       lngFKPartnerDetails,
       lngFKPay
FROM [dbo].[tblPaySharedPL]
WHERE lngFKPartnerDetails = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaySharedPLByPay]
    @lngFK [int]
AS
SELECT lngPKPaySharedPL,
       lngFKPartnerDetails,
       lngFKPay
FROM [dbo].[tblPaySharedPL]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaySharedPLByPartnerDetails]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaySharedPL]
WHERE lngFKPartnerDetails = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaySharedPLByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaySharedPL]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPaySharedPL, written as a subquery, gives the columns of
-- dstxPortalPaySharedPL.

CREATE PROCEDURE [dbo].[spxSelectPortalPaySharedPLByPay]
    @lngFKPay [int]
AS
SELECT lngPKPaySharedPL,
       lngFKPartnerDetails,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPaySharedPL]) AS vwPortalPaySharedPL
WHERE lngFKPay = @lngFKPay
GO
