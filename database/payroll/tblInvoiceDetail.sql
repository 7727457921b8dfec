-- tblInvoiceDetail: the lines of an invoice, with the procedures of clsDALInvoiceDetail.

CREATE TABLE [dbo].[tblInvoiceDetail](
    [lngPKInvoiceDetail] [int] IDENTITY(1,1) NOT NULL,
    [lngFKInvoice] [int] NOT NULL DEFAULT 0,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [dblAmount] [float] NOT NULL DEFAULT 0,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKAdditionDeduction] [int] NOT NULL DEFAULT 0,
    [lngFKBillingRate] [int] NOT NULL DEFAULT 0,
    [lngFKPayAdditionDeduction] [int] NOT NULL DEFAULT 0,
    [lngPayPeriod] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKInvoiceDetail] PRIMARY KEY ([lngPKInvoiceDetail])
)
GO

CREATE PROCEDURE [dbo].[spSelect1InvoiceDetail]
    @lngPK [int]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
WHERE lngPKInvoiceDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllInvoiceDetail]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
GO

CREATE PROCEDURE [dbo].[spDelete1InvoiceDetail]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
WHERE lngPKInvoiceDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllInvoiceDetail]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
GO

CREATE PROCEDURE [dbo].[spInsertInvoiceDetail]
    @lngFKInvoice [int],
    @strDescription [nvarchar](255),
    @dblAmount [float],
    @lngFKEmployee [int],
    @lngFKAdditionDeduction [int],
    @lngFKBillingRate [int],
    @lngFKPayAdditionDeduction [int],
    @lngPayPeriod [int]
AS
INSERT INTO [dbo].[tblInvoiceDetail] (lngFKInvoice, strDescription, dblAmount, lngFKEmployee, lngFKAdditionDeduction, lngFKBillingRate, lngFKPayAdditionDeduction, lngPayPeriod)
VALUES (@lngFKInvoice, @strDescription, @dblAmount, @lngFKEmployee, @lngFKAdditionDeduction, @lngFKBillingRate, @lngFKPayAdditionDeduction, @lngPayPeriod)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateInvoiceDetail]
    @lngPK [int],
    @lngFKInvoice [int],
    @strDescription [nvarchar](255),
    @dblAmount [float],
    @lngFKEmployee [int],
    @lngFKAdditionDeduction [int],
    @lngFKBillingRate [int],
    @lngFKPayAdditionDeduction [int],
    @lngPayPeriod [int]
AS
UPDATE [dbo].[tblInvoiceDetail]
SET lngFKInvoice = @lngFKInvoice,
    strDescription = @strDescription,
    dblAmount = @dblAmount,
    lngFKEmployee = @lngFKEmployee,
    lngFKAdditionDeduction = @lngFKAdditionDeduction,
    lngFKBillingRate = @lngFKBillingRate,
    lngFKPayAdditionDeduction = @lngFKPayAdditionDeduction,
    lngPayPeriod = @lngPayPeriod
WHERE lngPKInvoiceDetail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceDetailByInvoice]
    @lngFK [int]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
WHERE lngFKInvoice = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceDetailByInvoice]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
WHERE lngFKInvoice = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceDetailByEmployee]
    @lngFK [int]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceDetailByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceDetailByAdditionDeduction]
    @lngFK [int]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceDetailByAdditionDeduction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
WHERE lngFKAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceDetailByBillingRate]
    @lngFK [int]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceDetailByBillingRate]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
WHERE lngFKBillingRate = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceDetailByPayAdditionDeduction]
    @lngFK [int]
AS
SELECT lngPKInvoiceDetail,
       lngFKInvoice,
       strDescription,
       dblAmount,
       lngFKEmployee,
       lngFKAdditionDeduction,
       lngFKBillingRate,
       lngFKPayAdditionDeduction,
       lngPayPeriod
FROM [dbo].[tblInvoiceDetail]
WHERE lngFKPayAdditionDeduction = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceDetailByPayAdditionDeduction]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoiceDetail]
WHERE lngFKPayAdditionDeduction = @lngFK
GO
