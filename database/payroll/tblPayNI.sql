-- tblPayNI: the pay NI rows, with the procedures of clsDALPayNI.

CREATE TABLE [dbo].[tblPayNI](
    [lngPKPayNI] [int] IDENTITY(1,1) NOT NULL,
    [dblNIGrs] [float] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayNI] PRIMARY KEY ([lngPKPayNI])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayNI]
    @lngPK [int]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
WHERE lngPKPayNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayNI]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
GO

CREATE PROCEDURE [dbo].[spDelete1PayNI]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayNI]
WHERE lngPKPayNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayNI]
AS
DELETE FROM [dbo].[tblPayNI]
GO

CREATE PROCEDURE [dbo].[spInsertPayNI]
    @lngFKLUNICode [int],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayNI] (lngFKLUNICode, lngFKPay)
VALUES (@lngFKLUNICode, @lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayNI]
    @lngPK [int],
    @lngFKLUNICode [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayNI]
SET lngFKLUNICode = @lngFKLUNICode,
    lngFKPay = @lngFKPay
WHERE lngPKPayNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayNIByLUNICode]
    @lngFK [int]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayNIByPay]
    @lngFK [int]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayNIByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayNI]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayNIByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayNI]
WHERE lngFKPay = @lngFK
GO
