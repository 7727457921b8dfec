-- tblTaxCredit: the tax credit rows, with the procedures of clsDALTaxCredit.

CREATE TABLE [dbo].[tblTaxCredit](
    [lngPKTaxCredit] [int] IDENTITY(1,1) NOT NULL,
    [dblDayRate] [float] NOT NULL DEFAULT 0,
    [dtmEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKTaxCredit] PRIMARY KEY ([lngPKTaxCredit])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TaxCredit]
    @lngPK [int]
AS
SELECT lngPKTaxCredit,
       lngFKEmployee
FROM [dbo].[tblTaxCredit]
WHERE lngPKTaxCredit = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTaxCredit]
AS
SELECT lngPKTaxCredit,
       lngFKEmployee
FROM [dbo].[tblTaxCredit]
GO

CREATE PROCEDURE [dbo].[spDelete1TaxCredit]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTaxCredit]
WHERE lngPKTaxCredit = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTaxCredit]
AS
DELETE FROM [dbo].[tblTaxCredit]
GO

CREATE PROCEDURE [dbo].[spInsertTaxCredit]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblTaxCredit] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTaxCredit]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblTaxCredit]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKTaxCredit = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForTaxCreditByEmployee]
    @lngFK [int]
AS
SELECT lngPKTaxCredit,
       lngFKEmployee
FROM [dbo].[tblTaxCredit]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForTaxCreditByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblTaxCredit]
WHERE lngFKEmployee = @lngFK
GO
