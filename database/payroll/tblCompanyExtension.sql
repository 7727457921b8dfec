-- tblCompanyExtension: the company extension rows, with the procedures of clsDALCompanyExtension.

CREATE TABLE [dbo].[tblCompanyExtension](
    [lngPKCompanyExtension] [int] IDENTITY(1,1) NOT NULL,
    [lngAutoRepPayPeriod] [int] NOT NULL DEFAULT 0,
    [dblContractorUTR] [float] NOT NULL DEFAULT 0,
    [dblNextCISDue] [float] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [blnBACSListDates] [bit] NOT NULL DEFAULT 0,
    [blnShowRetainedHolidayPay] [bit] NOT NULL DEFAULT 0,
    [lngCostings] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyExtension] PRIMARY KEY ([lngPKCompanyExtension])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyExtension]
    @lngPK [int]
AS
SELECT lngPKCompanyExtension,
       lngFKCompany,
       blnBACSListDates,
       blnShowRetainedHolidayPay,
       lngCostings
FROM [dbo].[tblCompanyExtension]
WHERE lngPKCompanyExtension = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyExtension]
AS
SELECT lngPKCompanyExtension,
       lngFKCompany,
       blnBACSListDates,
       blnShowRetainedHolidayPay,
       lngCostings
FROM [dbo].[tblCompanyExtension]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyExtension]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyExtension]
WHERE lngPKCompanyExtension = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyExtension]
AS
DELETE FROM [dbo].[tblCompanyExtension]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyExtension]
    @lngFKCompany [int],
    @blnBACSListDates [bit],
    @blnShowRetainedHolidayPay [bit],
    @lngCostings [int]
AS
INSERT INTO [dbo].[tblCompanyExtension] (lngFKCompany, blnBACSListDates, blnShowRetainedHolidayPay, lngCostings)
VALUES (@lngFKCompany, @blnBACSListDates, @blnShowRetainedHolidayPay, @lngCostings)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyExtension]
    @lngPK [int],
    @lngFKCompany [int],
    @blnBACSListDates [bit],
    @blnShowRetainedHolidayPay [bit],
    @lngCostings [int]
AS
UPDATE [dbo].[tblCompanyExtension]
SET lngFKCompany = @lngFKCompany,
    blnBACSListDates = @blnBACSListDates,
    blnShowRetainedHolidayPay = @blnShowRetainedHolidayPay,
    lngCostings = @lngCostings
WHERE lngPKCompanyExtension = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyExtensionByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyExtension,
       lngFKCompany,
       blnBACSListDates,
       blnShowRetainedHolidayPay,
       lngCostings
FROM [dbo].[tblCompanyExtension]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyExtensionByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyExtension]
WHERE lngFKCompany = @lngFK
GO
