-- tblNextInvoiceNumber: the next invoice number rows, with the procedures of clsDALNextInvoiceNumber.

CREATE TABLE [dbo].[tblNextInvoiceNumber](
    [lngPKNextInvoiceNumber] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngNextInvoiceNumber] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKNextInvoiceNumber] PRIMARY KEY ([lngPKNextInvoiceNumber])
)
GO

CREATE PROCEDURE [dbo].[spSelect1NextInvoiceNumber]
    @lngPK [int]
AS
SELECT lngPKNextInvoiceNumber,
       lngFKCompany,
       lngNextInvoiceNumber
FROM [dbo].[tblNextInvoiceNumber]
WHERE lngPKNextInvoiceNumber = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNextInvoiceNumber]
AS
SELECT lngPKNextInvoiceNumber,
       lngFKCompany,
       lngNextInvoiceNumber
FROM [dbo].[tblNextInvoiceNumber]
GO

CREATE PROCEDURE [dbo].[spDelete1NextInvoiceNumber]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNextInvoiceNumber]
WHERE lngPKNextInvoiceNumber = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNextInvoiceNumber]
AS
DELETE FROM [dbo].[tblNextInvoiceNumber]
GO

CREATE PROCEDURE [dbo].[spInsertNextInvoiceNumber]
    @lngFKCompany [int],
    @lngNextInvoiceNumber [int]
AS
INSERT INTO [dbo].[tblNextInvoiceNumber] (lngFKCompany, lngNextInvoiceNumber)
VALUES (@lngFKCompany, @lngNextInvoiceNumber)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNextInvoiceNumber]
    @lngPK [int],
    @lngFKCompany [int],
    @lngNextInvoiceNumber [int]
AS
UPDATE [dbo].[tblNextInvoiceNumber]
SET lngFKCompany = @lngFKCompany,
    lngNextInvoiceNumber = @lngNextInvoiceNumber
WHERE lngPKNextInvoiceNumber = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNextInvoiceNumberByCompany]
    @lngFK [int]
AS
SELECT lngPKNextInvoiceNumber,
       lngFKCompany,
       lngNextInvoiceNumber
FROM [dbo].[tblNextInvoiceNumber]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForNextInvoiceNumberByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblNextInvoiceNumber]
WHERE lngFKCompany = @lngFK
GO
