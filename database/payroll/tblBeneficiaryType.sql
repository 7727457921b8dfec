-- tblBeneficiaryType: the beneficiary type rows, with the procedures of clsDALBeneficiaryType.

CREATE TABLE [dbo].[tblBeneficiaryType](
    [lngPKBeneficiaryType] [int] IDENTITY(1,1) NOT NULL,
    [strBeneficiaryType] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKBeneficiaryType] PRIMARY KEY ([lngPKBeneficiaryType])
)
GO

CREATE PROCEDURE [dbo].[spSelect1BeneficiaryType]
    @lngPK [int]
AS
SELECT lngPKBeneficiaryType,
       strBeneficiaryType
FROM [dbo].[tblBeneficiaryType]
WHERE lngPKBeneficiaryType = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllBeneficiaryType]
AS
SELECT lngPKBeneficiaryType,
       strBeneficiaryType
FROM [dbo].[tblBeneficiaryType]
GO

CREATE PROCEDURE [dbo].[spDelete1BeneficiaryType]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblBeneficiaryType]
WHERE lngPKBeneficiaryType = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllBeneficiaryType]
AS
DELETE FROM [dbo].[tblBeneficiaryType]
GO

CREATE PROCEDURE [dbo].[spInsertBeneficiaryType]
    @strBeneficiaryType [nvarchar](255)
AS
INSERT INTO [dbo].[tblBeneficiaryType] (strBeneficiaryType)
VALUES (@strBeneficiaryType)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateBeneficiaryType]
    @lngPK [int],
    @strBeneficiaryType [nvarchar](255)
AS
UPDATE [dbo].[tblBeneficiaryType]
SET strBeneficiaryType = @strBeneficiaryType
WHERE lngPKBeneficiaryType = @lngPK
GO
