-- tblBillingRate: the billing rate rows, with the procedures of clsDALBillingRate.

CREATE TABLE [dbo].[tblBillingRate](
    [lngPKBillingRate] [int] IDENTITY(1,1) NOT NULL,
    [strRateCode] [nvarchar](255) NOT NULL DEFAULT '',
    [lngFKCustomer] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKBillingRate] PRIMARY KEY ([lngPKBillingRate])
)
GO

CREATE PROCEDURE [dbo].[spSelect1BillingRate]
    @lngPK [int]
AS
SELECT lngPKBillingRate,
       lngFKCustomer
FROM [dbo].[tblBillingRate]
WHERE lngPKBillingRate = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllBillingRate]
AS
SELECT lngPKBillingRate,
       lngFKCustomer
FROM [dbo].[tblBillingRate]
GO

CREATE PROCEDURE [dbo].[spDelete1BillingRate]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblBillingRate]
WHERE lngPKBillingRate = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllBillingRate]
AS
DELETE FROM [dbo].[tblBillingRate]
GO

CREATE PROCEDURE [dbo].[spInsertBillingRate]
    @lngFKCustomer [int]
AS
INSERT INTO [dbo].[tblBillingRate] (lngFKCustomer)
VALUES (@lngFKCustomer)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateBillingRate]
    @lngPK [int],
    @lngFKCustomer [int]
AS
UPDATE [dbo].[tblBillingRate]
SET lngFKCustomer = @lngFKCustomer
WHERE lngPKBillingRate = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForBillingRateByCustomer]
    @lngFK [int]
AS
SELECT lngPKBillingRate,
       lngFKCustomer
FROM [dbo].[tblBillingRate]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForBillingRateByCustomer]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblBillingRate]
WHERE lngFKCustomer = @lngFK
GO
