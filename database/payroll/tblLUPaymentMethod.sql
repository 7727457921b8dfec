-- tblLUPaymentMethod: the LU payment method rows, with the procedures of clsDALLUPaymentMethod.

CREATE TABLE [dbo].[tblLUPaymentMethod](
    [lngPKLUPaymentMethod] [int] IDENTITY(1,1) NOT NULL,
    [strPaymentMethod] [nvarchar](255) NOT NULL DEFAULT '',
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [blnModifiable] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUPaymentMethod] PRIMARY KEY ([lngPKLUPaymentMethod])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUPaymentMethod]
    @lngPK [int]
AS
SELECT lngPKLUPaymentMethod,
       strPaymentMethod
FROM [dbo].[tblLUPaymentMethod]
WHERE lngPKLUPaymentMethod = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUPaymentMethod]
AS
SELECT lngPKLUPaymentMethod,
       strPaymentMethod
FROM [dbo].[tblLUPaymentMethod]
GO

CREATE PROCEDURE [dbo].[spDelete1LUPaymentMethod]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUPaymentMethod]
WHERE lngPKLUPaymentMethod = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUPaymentMethod]
AS
DELETE FROM [dbo].[tblLUPaymentMethod]
GO

CREATE PROCEDURE [dbo].[spInsertLUPaymentMethod]
    @strPaymentMethod [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUPaymentMethod] (strPaymentMethod)
VALUES (@strPaymentMethod)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUPaymentMethod]
    @lngPK [int],
    @strPaymentMethod [nvarchar](255)
AS
UPDATE [dbo].[tblLUPaymentMethod]
SET strPaymentMethod = @strPaymentMethod
WHERE lngPKLUPaymentMethod = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromPaymentMethod]
    @strPaymentMethod [nvarchar](255)
AS
SELECT lngPKLUPaymentMethod,
       strPaymentMethod
FROM [dbo].[tblLUPaymentMethod]
WHERE strPaymentMethod = @strPaymentMethod
GO
