-- tblDivision: the division rows, with the procedures of clsDALDivision.

CREATE TABLE [dbo].[tblDivision](
    [lngPKDivision] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strDivisionName] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKDivision] PRIMARY KEY ([lngPKDivision])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Division]
    @lngPK [int]
AS
SELECT lngPKDivision,
       lngFKCompany,
       strDivisionName
FROM [dbo].[tblDivision]
WHERE lngPKDivision = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllDivision]
AS
SELECT lngPKDivision,
       lngFKCompany,
       strDivisionName
FROM [dbo].[tblDivision]
GO

CREATE PROCEDURE [dbo].[spDelete1Division]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblDivision]
WHERE lngPKDivision = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllDivision]
AS
DELETE FROM [dbo].[tblDivision]
GO

CREATE PROCEDURE [dbo].[spInsertDivision]
    @lngFKCompany [int],
    @strDivisionName [nvarchar](255)
AS
INSERT INTO [dbo].[tblDivision] (lngFKCompany, strDivisionName)
VALUES (@lngFKCompany, @strDivisionName)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateDivision]
    @lngPK [int],
    @lngFKCompany [int],
    @strDivisionName [nvarchar](255)
AS
UPDATE [dbo].[tblDivision]
SET lngFKCompany = @lngFKCompany,
    strDivisionName = @strDivisionName
WHERE lngPKDivision = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForDivisionByCompany]
    @lngFK [int]
AS
SELECT lngPKDivision,
       lngFKCompany,
       strDivisionName
FROM [dbo].[tblDivision]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForDivisionByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblDivision]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectDivisionKeyFields]
    @lngenmOrder [int]
AS
SELECT *
FROM (SELECT lngPKDivision, lngFKCompany, strDivisionName
    FROM [dbo].[tblDivision]) AS vwDivisionKeyFields
ORDER BY CASE WHEN @lngenmOrder = 1 THEN strDivisionName END DESC, CASE WHEN @lngenmOrder <> 1 THEN strDivisionName END
GO

-- The portal reader: the view vwPortalDivision, written as a subquery, gives the columns of
-- dstxPortalDivision; the division rows carry no upload state, so all of a company's rows wait for upload.

CREATE PROCEDURE [dbo].[spxSelectPortalDivisionPendingUploadByFKCompany]
    @lngFKCompany [int]
AS
SELECT lngPKDivision,
       lngFKCompany,
       strDivisionName
FROM (SELECT *
    FROM [dbo].[tblDivision]) AS vwPortalDivision
WHERE lngFKCompany = @lngFKCompany
GO
