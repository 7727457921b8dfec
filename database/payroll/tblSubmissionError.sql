-- tblSubmissionError: the submission error rows, with the procedures of clsDALSubmissionError.

CREATE TABLE [dbo].[tblSubmissionError](
    [lngPKSubmissionError] [int] IDENTITY(1,1) NOT NULL,
    [lngFKSubmissionLink] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKSubmissionError] PRIMARY KEY ([lngPKSubmissionError])
)
GO

CREATE PROCEDURE [dbo].[spSelect1SubmissionError]
    @lngPK [int]
AS
SELECT lngPKSubmissionError,
       lngFKSubmissionLink
FROM [dbo].[tblSubmissionError]
WHERE lngPKSubmissionError = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllSubmissionError]
AS
SELECT lngPKSubmissionError,
       lngFKSubmissionLink
FROM [dbo].[tblSubmissionError]
GO

CREATE PROCEDURE [dbo].[spDelete1SubmissionError]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblSubmissionError]
WHERE lngPKSubmissionError = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllSubmissionError]
AS
DELETE FROM [dbo].[tblSubmissionError]
GO

CREATE PROCEDURE [dbo].[spInsertSubmissionError]
    @lngFKSubmissionLink [int]
AS
INSERT INTO [dbo].[tblSubmissionError] (lngFKSubmissionLink)
VALUES (@lngFKSubmissionLink)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateSubmissionError]
    @lngPK [int],
    @lngFKSubmissionLink [int]
AS
UPDATE [dbo].[tblSubmissionError]
SET lngFKSubmissionLink = @lngFKSubmissionLink
WHERE lngPKSubmissionError = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForSubmissionErrorBySubmissionLink]
    @lngFK [int]
AS
SELECT lngPKSubmissionError,
       lngFKSubmissionLink
FROM [dbo].[tblSubmissionError]
WHERE lngFKSubmissionLink = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForSubmissionErrorBySubmissionLink]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblSubmissionError]
WHERE lngFKSubmissionLink = @lngFK
GO
