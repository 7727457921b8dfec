-- tblInvoice: the invoice rows, with the procedures of clsDALInvoice.

CREATE TABLE [dbo].[tblInvoice](
    [lngPKInvoice] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKCustomer] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKInvoice] PRIMARY KEY ([lngPKInvoice])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Invoice]
    @lngPK [int]
AS
SELECT lngPKInvoice,
       lngFKCompany,
       lngFKCustomer
FROM [dbo].[tblInvoice]
WHERE lngPKInvoice = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllInvoice]
AS
SELECT lngPKInvoice,
       lngFKCompany,
       lngFKCustomer
FROM [dbo].[tblInvoice]
GO

CREATE PROCEDURE [dbo].[spDelete1Invoice]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblInvoice]
WHERE lngPKInvoice = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllInvoice]
AS
DELETE FROM [dbo].[tblInvoice]
GO

CREATE PROCEDURE [dbo].[spInsertInvoice]
    @lngFKCompany [int],
    @lngFKCustomer [int]
AS
INSERT INTO [dbo].[tblInvoice] (lngFKCompany, lngFKCustomer)
VALUES (@lngFKCompany, @lngFKCustomer)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateInvoice]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKCustomer [int]
AS
UPDATE [dbo].[tblInvoice]
SET lngFKCompany = @lngFKCompany,
    lngFKCustomer = @lngFKCustomer
WHERE lngPKInvoice = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceByCompany]
    @lngFK [int]
AS
SELECT lngPKInvoice,
       lngFKCompany,
       lngFKCustomer
FROM [dbo].[tblInvoice]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForInvoiceByCustomer]
    @lngFK [int]
AS
SELECT lngPKInvoice,
       lngFKCompany,
       lngFKCustomer
FROM [dbo].[tblInvoice]
WHERE lngFKCustomer = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoice]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForInvoiceByCustomer]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblInvoice]
WHERE lngFKCustomer = @lngFK
GO
