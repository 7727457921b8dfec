-- tblLUSender: the LU sender rows, with the procedures of clsDALLUSender.

CREATE TABLE [dbo].[tblLUSender](
    [lngPKLUSender] [int] IDENTITY(1,1) NOT NULL,
    [strSender] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUSender] PRIMARY KEY ([lngPKLUSender])
)
GO

CREATE PROCEDURE [dbo].[spSelect1LUSender]
    @lngPK [int]
AS
SELECT lngPKLUSender,
       strSender
FROM [dbo].[tblLUSender]
WHERE lngPKLUSender = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllLUSender]
AS
SELECT lngPKLUSender,
       strSender
FROM [dbo].[tblLUSender]
GO

CREATE PROCEDURE [dbo].[spDelete1LUSender]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblLUSender]
WHERE lngPKLUSender = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllLUSender]
AS
DELETE FROM [dbo].[tblLUSender]
GO

CREATE PROCEDURE [dbo].[spInsertLUSender]
    @strSender [nvarchar](255)
AS
INSERT INTO [dbo].[tblLUSender] (strSender)
VALUES (@strSender)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateLUSender]
    @lngPK [int],
    @strSender [nvarchar](255)
AS
UPDATE [dbo].[tblLUSender]
SET strSender = @strSender
WHERE lngPKLUSender = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPKFromSender]
    @strSender [nvarchar](255)
AS
SELECT lngPKLUSender,
       strSender
FROM [dbo].[tblLUSender]
WHERE strSender = @strSender
GO
