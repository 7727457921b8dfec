-- tblPreviousEmployment: the previous employment rows, with the procedures of clsDALPreviousEmployment.

CREATE TABLE [dbo].[tblPreviousEmployment](
    [lngPKPreviousEmployment] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    [lngFKTaxDistrict] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPreviousEmployment] PRIMARY KEY ([lngPKPreviousEmployment])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PreviousEmployment]
    @lngPK [int]
AS
SELECT lngPKPreviousEmployment,
       lngFKEmployee,
       lngFKTaxDistrict
FROM [dbo].[tblPreviousEmployment]
WHERE lngPKPreviousEmployment = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPreviousEmployment]
AS
SELECT lngPKPreviousEmployment,
       lngFKEmployee,
       lngFKTaxDistrict
FROM [dbo].[tblPreviousEmployment]
GO

CREATE PROCEDURE [dbo].[spDelete1PreviousEmployment]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPreviousEmployment]
WHERE lngPKPreviousEmployment = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPreviousEmployment]
AS
DELETE FROM [dbo].[tblPreviousEmployment]
GO

CREATE PROCEDURE [dbo].[spInsertPreviousEmployment]
    @lngFKEmployee [int],
    @lngFKTaxDistrict [int]
AS
INSERT INTO [dbo].[tblPreviousEmployment] (lngFKEmployee, lngFKTaxDistrict)
VALUES (@lngFKEmployee, @lngFKTaxDistrict)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePreviousEmployment]
    @lngPK [int],
    @lngFKEmployee [int],
    @lngFKTaxDistrict [int]
AS
UPDATE [dbo].[tblPreviousEmployment]
SET lngFKEmployee = @lngFKEmployee,
    lngFKTaxDistrict = @lngFKTaxDistrict
WHERE lngPKPreviousEmployment = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPreviousEmploymentByEmployee]
    @lngFK [int]
AS
SELECT lngPKPreviousEmployment,
       lngFKEmployee,
       lngFKTaxDistrict
FROM [dbo].[tblPreviousEmployment]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPreviousEmploymentByTaxDistrict]
    @lngFK [int]
AS
SELECT lngPKPreviousEmployment,
       lngFKEmployee,
       lngFKTaxDistrict
FROM [dbo].[tblPreviousEmployment]
WHERE lngFKTaxDistrict = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPreviousEmploymentByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPreviousEmployment]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPreviousEmploymentByTaxDistrict]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPreviousEmployment]
WHERE lngFKTaxDistrict = @lngFK
GO
