-- tblSelectionKey: the keys a user has chosen for an operation, with the procedures of clsDALSelectionKey.

CREATE TABLE [dbo].[tblSelectionKey](
    [lngPKSelectionKey] [int] IDENTITY(1,1) NOT NULL,
    [lngFKUser] [int] NOT NULL DEFAULT 0,
    [lngID] [int] NOT NULL DEFAULT 0,
    [lngenmOperation] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKSelectionKey] PRIMARY KEY ([lngPKSelectionKey])
)
GO

CREATE PROCEDURE [dbo].[spSelect1SelectionKey]
    @lngPK [int]
AS
SELECT lngPKSelectionKey,
       lngFKUser,
       lngID,
       lngenmOperation
FROM [dbo].[tblSelectionKey]
WHERE lngPKSelectionKey = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllSelectionKey]
AS
SELECT lngPKSelectionKey,
       lngFKUser,
       lngID,
       lngenmOperation
FROM [dbo].[tblSelectionKey]
GO

CREATE PROCEDURE [dbo].[spDelete1SelectionKey]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblSelectionKey]
WHERE lngPKSelectionKey = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllSelectionKey]
AS
DELETE FROM [dbo].[tblSelectionKey]
GO

CREATE PROCEDURE [dbo].[spInsertSelectionKey]
    @lngFKUser [int],
    @lngID [int],
    @lngenmOperation [int]
AS
INSERT INTO [dbo].[tblSelectionKey] (lngFKUser, lngID, lngenmOperation)
VALUES (@lngFKUser, @lngID, @lngenmOperation)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateSelectionKey]
    @lngPK [int],
    @lngFKUser [int],
    @lngID [int],
    @lngenmOperation [int]
AS
UPDATE [dbo].[tblSelectionKey]
SET lngFKUser = @lngFKUser,
    lngID = @lngID,
    lngenmOperation = @lngenmOperation
WHERE lngPKSelectionKey = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForSelectionKeyByUser]
    @lngFK [int]
AS
SELECT lngPKSelectionKey,
       lngFKUser,
       lngID,
       lngenmOperation
FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForSelectionKeyByUser]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFK
GO

CREATE PROCEDURE [dbo].[spxDeleteByFKForSelectionKeyByUserAndOperation]
    @lngFK [int],
    @lngOperation [int]
AS
DELETE FROM [dbo].[tblSelectionKey]
WHERE lngFKUser = @lngFK
  AND lngenmOperation = @lngOperation
GO
