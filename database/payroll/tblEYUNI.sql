-- tblEYUNI: the EYUNI rows, with the procedures of clsDALEYUNI.

CREATE TABLE [dbo].[tblEYUNI](
    [lngPKEYUNI] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEYU] [int] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEYUNI] PRIMARY KEY ([lngPKEYUNI])
)
GO

CREATE PROCEDURE [dbo].[spSelect1EYUNI]
    @lngPK [int]
AS
SELECT lngPKEYUNI,
       lngFKEYU,
       lngFKLUNICode
FROM [dbo].[tblEYUNI]
WHERE lngPKEYUNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllEYUNI]
AS
SELECT lngPKEYUNI,
       lngFKEYU,
       lngFKLUNICode
FROM [dbo].[tblEYUNI]
GO

CREATE PROCEDURE [dbo].[spDelete1EYUNI]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblEYUNI]
WHERE lngPKEYUNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllEYUNI]
AS
DELETE FROM [dbo].[tblEYUNI]
GO

CREATE PROCEDURE [dbo].[spInsertEYUNI]
    @lngFKEYU [int],
    @lngFKLUNICode [int]
AS
INSERT INTO [dbo].[tblEYUNI] (lngFKEYU, lngFKLUNICode)
VALUES (@lngFKEYU, @lngFKLUNICode)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateEYUNI]
    @lngPK [int],
    @lngFKEYU [int],
    @lngFKLUNICode [int]
AS
UPDATE [dbo].[tblEYUNI]
SET lngFKEYU = @lngFKEYU,
    lngFKLUNICode = @lngFKLUNICode
WHERE lngPKEYUNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEYUNIByEYU]
    @lngFK [int]
AS
SELECT lngPKEYUNI,
       lngFKEYU,
       lngFKLUNICode
FROM [dbo].[tblEYUNI]
WHERE lngFKEYU = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForEYUNIByLUNICode]
    @lngFK [int]
AS
SELECT lngPKEYUNI,
       lngFKEYU,
       lngFKLUNICode
FROM [dbo].[tblEYUNI]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEYUNIByEYU]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEYUNI]
WHERE lngFKEYU = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForEYUNIByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblEYUNI]
WHERE lngFKLUNICode = @lngFK
GO
