-- tblCustomer: the customers of a company that invoices carry, with the procedures of clsDALCustomer.

CREATE TABLE [dbo].[tblCustomer](
    [lngPKCustomer] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strCustomerCode] [nvarchar](50) NOT NULL DEFAULT '',
    [strCustomerName] [nvarchar](100) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKCustomer] PRIMARY KEY ([lngPKCustomer])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Customer]
    @lngPK [int]
AS
SELECT lngPKCustomer,
       lngFKCompany,
       strCustomerCode,
       strCustomerName
FROM [dbo].[tblCustomer]
WHERE lngPKCustomer = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCustomer]
AS
SELECT lngPKCustomer,
       lngFKCompany,
       strCustomerCode,
       strCustomerName
FROM [dbo].[tblCustomer]
GO

CREATE PROCEDURE [dbo].[spDelete1Customer]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCustomer]
WHERE lngPKCustomer = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCustomer]
AS
DELETE FROM [dbo].[tblCustomer]
GO

CREATE PROCEDURE [dbo].[spInsertCustomer]
    @lngFKCompany [int],
    @strCustomerCode [nvarchar](50),
    @strCustomerName [nvarchar](100)
AS
INSERT INTO [dbo].[tblCustomer] (lngFKCompany, strCustomerCode, strCustomerName)
VALUES (@lngFKCompany, @strCustomerCode, @strCustomerName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCustomer]
    @lngPK [int],
    @lngFKCompany [int],
    @strCustomerCode [nvarchar](50),
    @strCustomerName [nvarchar](100)
AS
UPDATE [dbo].[tblCustomer]
SET lngFKCompany = @lngFKCompany,
    strCustomerCode = @strCustomerCode,
    strCustomerName = @strCustomerName
WHERE lngPKCustomer = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCustomerByCompany]
    @lngFK [int]
AS
SELECT lngPKCustomer,
       lngFKCompany,
       strCustomerCode,
       strCustomerName
FROM [dbo].[tblCustomer]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCustomerByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCustomer]
WHERE lngFKCompany = @lngFK
GO
