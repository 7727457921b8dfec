-- tblLUAEOIssuingBody: the LUAEO issuing body rows, with the procedures of clsDALLUAEOIssuingBody.

CREATE TABLE [dbo].[tblLUAEOIssuingBody](
    [lngPKLUAEOIssuingBody] [int] IDENTITY(1,1) NOT NULL,
    [strAEOIssuingBody] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUAEOIssuingBody] PRIMARY KEY ([lngPKLUAEOIssuingBody])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUAEOIssuingBody]
    @lngPK [int]
AS
SELECT lngPKLUAEOIssuingBody,
       strAEOIssuingBody
FROM [dbo].[tblLUAEOIssuingBody]
WHERE lngPKLUAEOIssuingBody = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUAEOIssuingBody]
AS
SELECT lngPKLUAEOIssuingBody,
       strAEOIssuingBody
FROM [dbo].[tblLUAEOIssuingBody]
GO

CREATE PROCEDURE [dbo].[spDelete1LUAEOIssuingBody]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUAEOIssuingBody]
WHERE lngPKLUAEOIssuingBody = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUAEOIssuingBody]
AS
DELETE FROM [dbo].[tblLUAEOIssuingBody]
GO

CREATE PROCEDURE [dbo].[spInsertLUAEOIssuingBody]
    @strAEOIssuingBody [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUAEOIssuingBody] (strAEOIssuingBody)
VALUES (@strAEOIssuingBody)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUAEOIssuingBody]
    @lngPK [int],
    @strAEOIssuingBody [nvarchar](255)
AS
UPDATE [dbo].[tblLUAEOIssuingBody]
SET strAEOIssuingBody = @strAEOIssuingBody
WHERE lngPKLUAEOIssuingBody = @lngPK
GO
