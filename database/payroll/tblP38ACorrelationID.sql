-- tblP38ACorrelationID: the P38 a correlation ID rows, with the procedures of clsDALP38ACorrelationID.

CREATE TABLE [dbo].[tblP38ACorrelationID](
    [lngPKP38ACorrelationID] [int] IDENTITY(1,1) NOT NULL,
    [strEOYP38ACorreleationID] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP38AStatus] [nvarchar](255) NOT NULL DEFAULT '',
    [strEOYP38AError] [nvarchar](255) NOT NULL DEFAULT '',
    [blnBlank] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKP38ACorrelationID] PRIMARY KEY ([lngPKP38ACorrelationID])
)
GO

CREATE PROCEDURE [dbo].[spSelect1P38ACorrelationID]
    @lngPK [int]
AS
SELECT lngPKP38ACorrelationID,
       strEOYP38ACorreleationID,
       strEOYP38AStatus,
       strEOYP38AError,
       blnBlank
FROM [dbo].[tblP38ACorrelationID]
WHERE lngPKP38ACorrelationID = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllP38ACorrelationID]
AS
SELECT lngPKP38ACorrelationID,
       strEOYP38ACorreleationID,
       strEOYP38AStatus,
       strEOYP38AError,
       blnBlank
FROM [dbo].[tblP38ACorrelationID]
GO

CREATE PROCEDURE [dbo].[spDelete1P38ACorrelationID]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblP38ACorrelationID]
WHERE lngPKP38ACorrelationID = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllP38ACorrelationID]
AS
DELETE FROM [dbo].[tblP38ACorrelationID]
GO

CREATE PROCEDURE [dbo].[spInsertP38ACorrelationID]
    @strEOYP38ACorreleationID [nvarchar](255),
    @strEOYP38AStatus [nvarchar](255),
    @strEOYP38AError [nvarchar](255),
    @blnBlank [bit]
AS
INSERT INTO [dbo].[tblP38ACorrelationID] (strEOYP38ACorreleationID, strEOYP38AStatus, strEOYP38AError, blnBlank)
VALUES (@strEOYP38ACorreleationID, @strEOYP38AStatus, @strEOYP38AError, @blnBlank)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateP38ACorrelationID]
    @lngPK [int],
    @strEOYP38ACorreleationID [nvarchar](255),
    @strEOYP38AStatus [nvarchar](255),
    @strEOYP38AError [nvarchar](255),
    @blnBlank [bit]
AS
UPDATE [dbo].[tblP38ACorrelationID]
SET strEOYP38ACorreleationID = @strEOYP38ACorreleationID,
    strEOYP38AStatus = @strEOYP38AStatus,
    strEOYP38AError = @strEOYP38AError,
    blnBlank = @blnBlank
WHERE lngPKP38ACorrelationID = @lngPK
GO
