-- tblReportMessage: the report message rows, with the procedures of clsDALReportMessage.

CREATE TABLE [dbo].[tblReportMessage](
    [lngPKReportMessage] [int] IDENTITY(1,1) NOT NULL,
    [strReportMessage] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKReportMessage] PRIMARY KEY ([lngPKReportMessage])
)
GO

CREATE PROCEDURE [dbo].[spSelect1ReportMessage]
    @lngPK [int]
AS
SELECT lngPKReportMessage,
       strReportMessage
FROM [dbo].[tblReportMessage]
WHERE lngPKReportMessage = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllReportMessage]
AS
SELECT lngPKReportMessage,
       strReportMessage
FROM [dbo].[tblReportMessage]
GO

CREATE PROCEDURE [dbo].[spDelete1ReportMessage]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblReportMessage]
WHERE lngPKReportMessage = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllReportMessage]
AS
DELETE FROM [dbo].[tblReportMessage]
GO

CREATE PROCEDURE [dbo].[spInsertReportMessage]
    @strReportMessage [nvarchar](255)
AS
INSERT INTO [dbo].[tblReportMessage] (strReportMessage)
VALUES (@strReportMessage)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateReportMessage]
    @lngPK [int],
    @strReportMessage [nvarchar](255)
AS
UPDATE [dbo].[tblReportMessage]
SET strReportMessage = @strReportMessage
WHERE lngPKReportMessage = @lngPK
GO
