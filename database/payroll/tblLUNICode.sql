-- tblLUNICode: the LUNI code rows, with the procedures of clsDALLUNICode.

CREATE TABLE [dbo].[tblLUNICode](
    [lngPKLUNICode] [int] IDENTITY(1,1) NOT NULL,
    [strNICode] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUNICode] PRIMARY KEY ([lngPKLUNICode])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUNICode]
    @lngPK [int]
AS
SELECT lngPKLUNICode,
       strNICode
FROM [dbo].[tblLUNICode]
WHERE lngPKLUNICode = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUNICode]
AS
SELECT lngPKLUNICode,
       strNICode
FROM [dbo].[tblLUNICode]
GO

CREATE PROCEDURE [dbo].[spDelete1LUNICode]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUNICode]
WHERE lngPKLUNICode = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUNICode]
AS
DELETE FROM [dbo].[tblLUNICode]
GO

CREATE PROCEDURE [dbo].[spInsertLUNICode]
    @strNICode [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUNICode] (strNICode)
VALUES (@strNICode)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUNICode]
    @lngPK [int],
    @strNICode [nvarchar](255)
AS
UPDATE [dbo].[tblLUNICode]
SET strNICode = @strNICode
WHERE lngPKLUNICode = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromNICode]
    @strNICode [nvarchar](255)
AS
SELECT lngPKLUNICode,
       strNICode
FROM [dbo].[tblLUNICode]
WHERE strNICode = @strNICode
GO
