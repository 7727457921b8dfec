-- tblLUAEODeduction: the LUAEO deduction rows, with the procedures of clsDALLUAEODeduction.

CREATE TABLE [dbo].[tblLUAEODeduction](
    [lngPKLUAEODeduction] [int] IDENTITY(1,1) NOT NULL,
    [strPayFrequency] [nvarchar](255) NOT NULL DEFAULT '',
    [dblLowerEarnings] [float] NOT NULL DEFAULT 0,
    [dblUpperEarnings] [float] NOT NULL DEFAULT 0,
    [dblDeductionAmount] [float] NOT NULL DEFAULT 0,
    [lngDeductionPercentage] [int] NOT NULL DEFAULT 0,
    [lngRemainderPercentage] [int] NOT NULL DEFAULT 0,
    [lngAEOType] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUAEODeduction] PRIMARY KEY ([lngPKLUAEODeduction])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUAEODeduction]
    @lngPK [int]
AS
SELECT lngPKLUAEODeduction,
       strPayFrequency
FROM [dbo].[tblLUAEODeduction]
WHERE lngPKLUAEODeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUAEODeduction]
AS
SELECT lngPKLUAEODeduction,
       strPayFrequency
FROM [dbo].[tblLUAEODeduction]
GO

CREATE PROCEDURE [dbo].[spDelete1LUAEODeduction]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUAEODeduction]
WHERE lngPKLUAEODeduction = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUAEODeduction]
AS
DELETE FROM [dbo].[tblLUAEODeduction]
GO

CREATE PROCEDURE [dbo].[spInsertLUAEODeduction]
    @strPayFrequency [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUAEODeduction] (strPayFrequency)
VALUES (@strPayFrequency)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUAEODeduction]
    @lngPK [int],
    @strPayFrequency [nvarchar](255)
AS
UPDATE [dbo].[tblLUAEODeduction]
SET strPayFrequency = @strPayFrequency
WHERE lngPKLUAEODeduction = @lngPK
GO
