-- tblBankAccount: the bank account rows, with the procedures of clsDALBankAccount.

CREATE TABLE [dbo].[tblBankAccount](
    [lngPKBankAccount] [int] IDENTITY(1,1) NOT NULL,
    [lngFKLUBank] [int] NOT NULL DEFAULT 0,
    [strBankAccountName] [nvarchar](255) NOT NULL DEFAULT '',
    [strBankAccountNo] [nvarchar](255) NOT NULL DEFAULT '',
    [blnBlank] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKBankAccount] PRIMARY KEY ([lngPKBankAccount])
)
GO

CREATE PROCEDURE [dbo].[spInsertBankAccount]
    @lngFKLUBank [int],
    @strBankAccountName [nvarchar](255)
AS
INSERT INTO [dbo].[tblBankAccount] (lngFKLUBank, strBankAccountName)
VALUES (@lngFKLUBank, @strBankAccountName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateBankAccount]
    @lngPK [int],
    @lngFKLUBank [int],
    @strBankAccountName [nvarchar](255)
AS
UPDATE [dbo].[tblBankAccount]
SET lngFKLUBank = @lngFKLUBank,
    strBankAccountName = @strBankAccountName
WHERE lngPKBankAccount = @lngPK
GO
