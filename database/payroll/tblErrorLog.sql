-- tblErrorLog: the error log rows, with the procedures of clsDALErrorLog.

CREATE TABLE [dbo].[tblErrorLog](
    [lngPKErrorLog] [int] IDENTITY(1,1) NOT NULL,
    [strErrorMessage] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKErrorLog] PRIMARY KEY ([lngPKErrorLog])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ErrorLog]
    @lngPK [int]
AS
SELECT lngPKErrorLog,
       strErrorMessage
FROM [dbo].[tblErrorLog]
WHERE lngPKErrorLog = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllErrorLog]
AS
SELECT lngPKErrorLog,
       strErrorMessage
FROM [dbo].[tblErrorLog]
GO

CREATE PROCEDURE [dbo].[spDelete1ErrorLog]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblErrorLog]
WHERE lngPKErrorLog = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllErrorLog]
AS
DELETE FROM [dbo].[tblErrorLog]
GO

CREATE PROCEDURE [dbo].[spInsertErrorLog]
    @strErrorMessage [nvarchar](255)
AS
INSERT INTO [dbo].[tblErrorLog] (strErrorMessage)
VALUES (@strErrorMessage)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateErrorLog]
    @lngPK [int],
    @strErrorMessage [nvarchar](255)
AS
UPDATE [dbo].[tblErrorLog]
SET strErrorMessage = @strErrorMessage
WHERE lngPKErrorLog = @lngPK
GO
