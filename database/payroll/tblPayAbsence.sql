-- tblPayAbsence: the pay absence rows, with the procedures of clsDALPayAbsence.

CREATE TABLE [dbo].[tblPayAbsence](
    [lngPKPayAbsence] [int] IDENTITY(1,1) NOT NULL,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPayAbsence] PRIMARY KEY ([lngPKPayAbsence])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayAbsence]
    @lngPK [int]
AS
SELECT lngPKPayAbsence,
       lngFKPay
FROM [dbo].[tblPayAbsence]
WHERE lngPKPayAbsence = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayAbsence]
AS
SELECT lngPKPayAbsence,
       lngFKPay
FROM [dbo].[tblPayAbsence]
GO

CREATE PROCEDURE [dbo].[spDelete1PayAbsence]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayAbsence]
WHERE lngPKPayAbsence = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayAbsence]
AS
DELETE FROM [dbo].[tblPayAbsence]
GO

CREATE PROCEDURE [dbo].[spInsertPayAbsence]
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayAbsence] (lngFKPay)
VALUES (@lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayAbsence]
    @lngPK [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayAbsence]
SET lngFKPay = @lngFKPay
WHERE lngPKPayAbsence = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayAbsenceByPay]
    @lngFK [int]
AS
SELECT lngPKPayAbsence,
       lngFKPay
FROM [dbo].[tblPayAbsence]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayAbsenceByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayAbsence]
WHERE lngFKPay = @lngFK
GO
