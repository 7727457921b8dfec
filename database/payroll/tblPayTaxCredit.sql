-- tblPayTaxCredit: the pay tax credit rows, with the procedures of clsDALPayTaxCredit.

CREATE TABLE [dbo].[tblPayTaxCredit](
    [lngPKPayTaxCredit] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngFKTaxCredit] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayTaxCredit] PRIMARY KEY ([lngPKPayTaxCredit])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayTaxCredit]
    @lngPK [int]
AS
SELECT lngPKPayTaxCredit,
       lngFKPay,
       lngFKTaxCredit
FROM [dbo].[tblPayTaxCredit]
WHERE lngPKPayTaxCredit = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayTaxCredit]
AS
SELECT lngPKPayTaxCredit,
       lngFKPay,
       lngFKTaxCredit
FROM [dbo].[tblPayTaxCredit]
GO

CREATE PROCEDURE [dbo].[spDelete1PayTaxCredit]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayTaxCredit]
WHERE lngPKPayTaxCredit = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayTaxCredit]
AS
DELETE FROM [dbo].[tblPayTaxCredit]
GO

CREATE PROCEDURE [dbo].[spInsertPayTaxCredit]
    @lngFKPay [int],
    @lngFKTaxCredit [int]
AS
INSERT INTO [dbo].[tblPayTaxCredit] (lngFKPay, lngFKTaxCredit)
VALUES (@lngFKPay, @lngFKTaxCredit)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayTaxCredit]
    @lngPK [int],
    @lngFKPay [int],
    @lngFKTaxCredit [int]
AS
UPDATE [dbo].[tblPayTaxCredit]
SET lngFKPay = @lngFKPay,
    lngFKTaxCredit = @lngFKTaxCredit
WHERE lngPKPayTaxCredit = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayTaxCreditByPay]
    @lngFK [int]
AS
SELECT lngPKPayTaxCredit,
       lngFKPay,
       lngFKTaxCredit
FROM [dbo].[tblPayTaxCredit]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayTaxCreditByTaxCredit]
    @lngFK [int]
AS
SELECT lngPKPayTaxCredit,
       lngFKPay,
       lngFKTaxCredit
FROM [dbo].[tblPayTaxCredit]
WHERE lngFKTaxCredit = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayTaxCreditByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayTaxCredit]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayTaxCreditByTaxCredit]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayTaxCredit]
WHERE lngFKTaxCredit = @lngFK
GO
