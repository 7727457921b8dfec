-- tblPayAEO: the pay AEO rows, with the procedures of clsDALPayAEO.

CREATE TABLE [dbo].[tblPayAEO](
    [lngPKPayAEO] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployeeAEO] [int] NOT NULL DEFAULT 0,
    [lngFKLUAEO] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [dblBFLoanAmount] [float] NOT NULL DEFAULT 0,
    [dblBFLoanDeduction] [float] NOT NULL DEFAULT 0,
    [dblCFDeficitAmount] [float] NOT NULL DEFAULT 0,
    [dblCFPERAmount] [float] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayAEO] PRIMARY KEY ([lngPKPayAEO])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayAEO]
    @lngPK [int]
AS
SELECT lngPKPayAEO,
       lngFKEmployeeAEO,
       lngFKLUAEO,
       lngFKPay
FROM [dbo].[tblPayAEO]
WHERE lngPKPayAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayAEO]
AS
SELECT lngPKPayAEO,
       lngFKEmployeeAEO,
       lngFKLUAEO,
       lngFKPay
FROM [dbo].[tblPayAEO]
GO

CREATE PROCEDURE [dbo].[spDelete1PayAEO]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayAEO]
WHERE lngPKPayAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayAEO]
AS
DELETE FROM [dbo].[tblPayAEO]
GO

CREATE PROCEDURE [dbo].[spInsertPayAEO]
    @lngFKEmployeeAEO [int],
    @lngFKLUAEO [int],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayAEO] (lngFKEmployeeAEO, lngFKLUAEO, lngFKPay)
VALUES (@lngFKEmployeeAEO, @lngFKLUAEO, @lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayAEO]
    @lngPK [int],
    @lngFKEmployeeAEO [int],
    @lngFKLUAEO [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayAEO]
SET lngFKEmployeeAEO = @lngFKEmployeeAEO,
    lngFKLUAEO = @lngFKLUAEO,
    lngFKPay = @lngFKPay
WHERE lngPKPayAEO = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAEOByEmployeeAEO]
    @lngFK [int]
AS
SELECT lngPKPayAEO,
       lngFKEmployeeAEO,
       lngFKLUAEO,
       lngFKPay
FROM [dbo].[tblPayAEO]
WHERE lngFKEmployeeAEO = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAEOByLUAEO]
    @lngFK [int]
AS
SELECT lngPKPayAEO,
       lngFKEmployeeAEO,
       lngFKLUAEO,
       lngFKPay
FROM [dbo].[tblPayAEO]
WHERE lngFKLUAEO = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAEOByPay]
    @lngFK [int]
AS
SELECT lngPKPayAEO,
       lngFKEmployeeAEO,
       lngFKLUAEO,
       lngFKPay
FROM [dbo].[tblPayAEO]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAEOByEmployeeAEO]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAEO]
WHERE lngFKEmployeeAEO = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAEOByLUAEO]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAEO]
WHERE lngFKLUAEO = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAEOByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAEO]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPayAEO, written as a subquery, gives the columns of
-- dstxPortalPayAEO.

CREATE PROCEDURE [dbo].[spxSelectPortalPayAEOByPay]
    @lngFKPay [int]
AS
SELECT lngPKPayAEO,
       lngFKEmployeeAEO,
       lngFKLUAEO,
       lngFKPay
FROM (SELECT *
    FROM [dbo].[tblPayAEO]) AS vwPortalPayAEO
WHERE lngFKPay = @lngFKPay
GO
