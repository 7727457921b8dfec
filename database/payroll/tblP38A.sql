-- tblP38A: the P38 a rows, with the procedures of clsDALP38A.

CREATE TABLE [dbo].[tblP38A](
    [lngPKP38A] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKP38ACorrelationID] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKP38A] PRIMARY KEY ([lngPKP38A])
)
GO

CREATE PROCEDURE [dbo].[spSelect1P38A]
    @lngPK [int]
AS
SELECT lngPKP38A,
       lngFKCompany,
       lngFKP38ACorrelationID
FROM [dbo].[tblP38A]
WHERE lngPKP38A = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllP38A]
AS
SELECT lngPKP38A,
       lngFKCompany,
       lngFKP38ACorrelationID
FROM [dbo].[tblP38A]
GO

CREATE PROCEDURE [dbo].[spDelete1P38A]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblP38A]
WHERE lngPKP38A = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllP38A]
AS
DELETE FROM [dbo].[tblP38A]
GO

CREATE PROCEDURE [dbo].[spInsertP38A]
    @lngFKCompany [int],
    @lngFKP38ACorrelationID [int]
AS
INSERT INTO [dbo].[tblP38A] (lngFKCompany, lngFKP38ACorrelationID)
VALUES (@lngFKCompany, @lngFKP38ACorrelationID)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateP38A]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKP38ACorrelationID [int]
AS
UPDATE [dbo].[tblP38A]
SET lngFKCompany = @lngFKCompany,
    lngFKP38ACorrelationID = @lngFKP38ACorrelationID
WHERE lngPKP38A = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForP38AByCompany]
    @lngFK [int]
AS
SELECT lngPKP38A,
       lngFKCompany,
       lngFKP38ACorrelationID
FROM [dbo].[tblP38A]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForP38AByP38ACorrelationID]
    @lngFK [int]
AS
SELECT lngPKP38A,
       lngFKCompany,
       lngFKP38ACorrelationID
FROM [dbo].[tblP38A]
WHERE lngFKP38ACorrelationID = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForP38AByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblP38A]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForP38AByP38ACorrelationID]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblP38A]
WHERE lngFKP38ACorrelationID = @lngFK
GO
