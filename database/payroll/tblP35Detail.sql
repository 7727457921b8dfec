-- tblP35Detail: the P35 detail rows, with the procedures of clsDALP35Detail.

CREATE TABLE [dbo].[tblP35Detail](
    [lngPKP35Detail] [int] IDENTITY(1,1) NOT NULL,
    [blnEmpOutOfUKIsInc] [bit] NOT NULL DEFAULT 0,
    [blnEmpPaidtoThirdPartyIsInc] [bit] NOT NULL DEFAULT 0,
    [blnFormForEveryone] [bit] NOT NULL DEFAULT 0,
    [lngNoParts] [int] NOT NULL DEFAULT 0,
    [blnP14Enclosed] [bit] NOT NULL DEFAULT 0,
    [blnServicePaymentsIsInc] [bit] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [blnEmpOutOfUK] [bit] NOT NULL DEFAULT 0,
    [blnEmpPaidtoThirdParty] [bit] NOT NULL DEFAULT 0,
    [blnExpensesorBenefits] [bit] NOT NULL DEFAULT 0,
    [blnFreeOfTaxPayments] [bit] NOT NULL DEFAULT 0,
    [blnP11DDue] [bit] NOT NULL DEFAULT 0,
    [blnServicePayments] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKP35Detail] PRIMARY KEY ([lngPKP35Detail])
)
GO

CREATE PROCEDURE [dbo].[spSelect1P35Detail]
    @lngPK [int]
AS
SELECT lngPKP35Detail,
       lngFKCompany,
       blnEmpOutOfUK,
       blnEmpPaidtoThirdParty,
       blnExpensesorBenefits,
       blnFreeOfTaxPayments,
       blnP11DDue,
       blnServicePayments
FROM [dbo].[tblP35Detail]
WHERE lngPKP35Detail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllP35Detail]
AS
SELECT lngPKP35Detail,
       lngFKCompany,
       blnEmpOutOfUK,
       blnEmpPaidtoThirdParty,
       blnExpensesorBenefits,
       blnFreeOfTaxPayments,
       blnP11DDue,
       blnServicePayments
FROM [dbo].[tblP35Detail]
GO

CREATE PROCEDURE [dbo].[spDelete1P35Detail]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblP35Detail]
WHERE lngPKP35Detail = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllP35Detail]
AS
DELETE FROM [dbo].[tblP35Detail]
GO

CREATE PROCEDURE [dbo].[spInsertP35Detail]
    @lngFKCompany [int],
    @blnEmpOutOfUK [bit],
    @blnEmpPaidtoThirdParty [bit],
    @blnExpensesorBenefits [bit],
    @blnFreeOfTaxPayments [bit],
    @blnP11DDue [bit],
    @blnServicePayments [bit]
AS
INSERT INTO [dbo].[tblP35Detail] (lngFKCompany, blnEmpOutOfUK, blnEmpPaidtoThirdParty, blnExpensesorBenefits, blnFreeOfTaxPayments, blnP11DDue, blnServicePayments)
VALUES (@lngFKCompany, @blnEmpOutOfUK, @blnEmpPaidtoThirdParty, @blnExpensesorBenefits, @blnFreeOfTaxPayments, @blnP11DDue, @blnServicePayments)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateP35Detail]
    @lngPK [int],
    @lngFKCompany [int],
    @blnEmpOutOfUK [bit],
    @blnEmpPaidtoThirdParty [bit],
    @blnExpensesorBenefits [bit],
    @blnFreeOfTaxPayments [bit],
    @blnP11DDue [bit],
    @blnServicePayments [bit]
AS
UPDATE [dbo].[tblP35Detail]
SET lngFKCompany = @lngFKCompany,
    blnEmpOutOfUK = @blnEmpOutOfUK,
    blnEmpPaidtoThirdParty = @blnEmpPaidtoThirdParty,
    blnExpensesorBenefits = @blnExpensesorBenefits,
    blnFreeOfTaxPayments = @blnFreeOfTaxPayments,
    blnP11DDue = @blnP11DDue,
    blnServicePayments = @blnServicePayments
WHERE lngPKP35Detail = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForP35DetailByCompany]
    @lngFK [int]
AS
SELECT lngPKP35Detail,
       lngFKCompany,
       blnEmpOutOfUK,
       blnEmpPaidtoThirdParty,
       blnExpensesorBenefits,
       blnFreeOfTaxPayments,
       blnP11DDue,
       blnServicePayments
FROM [dbo].[tblP35Detail]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForP35DetailByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblP35Detail]
WHERE lngFKCompany = @lngFK
GO
