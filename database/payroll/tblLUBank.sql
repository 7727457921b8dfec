-- tblLUBank: the LU bank rows, with the procedures of clsDALLUBank.

CREATE TABLE [dbo].[tblLUBank](
    [lngPKLUBank] [int] IDENTITY(1,1) NOT NULL,
    [strBankSortCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strBankName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUBank] PRIMARY KEY ([lngPKLUBank])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUBank]
    @lngPK [int]
AS
SELECT lngPKLUBank,
       strBankName
FROM [dbo].[tblLUBank]
WHERE lngPKLUBank = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUBank]
AS
SELECT lngPKLUBank,
       strBankName
FROM [dbo].[tblLUBank]
GO

CREATE PROCEDURE [dbo].[spDelete1LUBank]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUBank]
WHERE lngPKLUBank = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUBank]
AS
DELETE FROM [dbo].[tblLUBank]
GO

CREATE PROCEDURE [dbo].[spInsertLUBank]
    @strBankName [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUBank] (strBankName)
VALUES (@strBankName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUBank]
    @lngPK [int],
    @strBankName [nvarchar](255)
AS
UPDATE [dbo].[tblLUBank]
SET strBankName = @strBankName
WHERE lngPKLUBank = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromBankName]
    @strBankName [nvarchar](255)
AS
SELECT lngPKLUBank,
       strBankName
FROM [dbo].[tblLUBank]
WHERE strBankName = @strBankName
GO
