-- tblSubmission: the submission rows, with the procedures of clsDALSubmission.

CREATE TABLE [dbo].[tblSubmission](
    [lngPKSubmission] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKSubmission] PRIMARY KEY ([lngPKSubmission])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Submission]
    @lngPK [int]
AS
SELECT lngPKSubmission,
       lngFKCompany
FROM [dbo].[tblSubmission]
WHERE lngPKSubmission = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllSubmission]
AS
SELECT lngPKSubmission,
       lngFKCompany
FROM [dbo].[tblSubmission]
GO

CREATE PROCEDURE [dbo].[spDelete1Submission]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblSubmission]
WHERE lngPKSubmission = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllSubmission]
AS
DELETE FROM [dbo].[tblSubmission]
GO

CREATE PROCEDURE [dbo].[spInsertSubmission]
    @lngFKCompany [int]
AS
INSERT INTO [dbo].[tblSubmission] (lngFKCompany)
VALUES (@lngFKCompany)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateSubmission]
    @lngPK [int],
    @lngFKCompany [int]
AS
UPDATE [dbo].[tblSubmission]
SET lngFKCompany = @lngFKCompany
WHERE lngPKSubmission = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForSubmissionByCompany]
    @lngFK [int]
AS
SELECT lngPKSubmission,
       lngFKCompany
FROM [dbo].[tblSubmission]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForSubmissionByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblSubmission]
WHERE lngFKCompany = @lngFK
GO
