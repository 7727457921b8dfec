-- tblPaymentSource: the payment source rows, with the procedures of clsDALPaymentSource.

CREATE TABLE [dbo].[tblPaymentSource](
    [lngPKPaymentSource] [int] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [strPaymentSource] [nvarchar](255) NOT NULL DEFAULT '',
    [lngWPKPortalPaymentSource] [int] NOT NULL DEFAULT 0,
    [lngWFKCompany] [int] NOT NULL DEFAULT 0,
    [lngenmPortalStatus] [int] NOT NULL DEFAULT 0,
    [strNESTPaymentSourceReference] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPaymentSource] PRIMARY KEY ([lngPKPaymentSource])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PaymentSource]
    @lngPK [int]
AS
SELECT lngPKPaymentSource,
       lngFKCompany,
       strPaymentSource,
       lngWPKPortalPaymentSource,
       lngWFKCompany,
       lngenmPortalStatus,
       strNESTPaymentSourceReference
FROM [dbo].[tblPaymentSource]
WHERE lngPKPaymentSource = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPaymentSource]
AS
SELECT lngPKPaymentSource,
       lngFKCompany,
       strPaymentSource,
       lngWPKPortalPaymentSource,
       lngWFKCompany,
       lngenmPortalStatus,
       strNESTPaymentSourceReference
FROM [dbo].[tblPaymentSource]
GO

CREATE PROCEDURE [dbo].[spDelete1PaymentSource]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPaymentSource]
WHERE lngPKPaymentSource = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPaymentSource]
AS
DELETE FROM [dbo].[tblPaymentSource]
GO

CREATE PROCEDURE [dbo].[spInsertPaymentSource]
    @lngFKCompany [int],
    @strPaymentSource [nvarchar](255),
    @lngWPKPortalPaymentSource [int],
    @lngWFKCompany [int],
    @lngenmPortalStatus [int],
    @strNESTPaymentSourceReference [nvarchar](255)
AS
INSERT INTO [dbo].[tblPaymentSource] (lngFKCompany, strPaymentSource, lngWPKPortalPaymentSource, lngWFKCompany, lngenmPortalStatus, strNESTPaymentSourceReference)
VALUES (@lngFKCompany, @strPaymentSource, @lngWPKPortalPaymentSource, @lngWFKCompany, @lngenmPortalStatus, @strNESTPaymentSourceReference)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePaymentSource]
    @lngPK [int],
    @lngFKCompany [int],
    @strPaymentSource [nvarchar](255),
    @lngWPKPortalPaymentSource [int],
    @lngWFKCompany [int],
    @lngenmPortalStatus [int],
    @strNESTPaymentSourceReference [nvarchar](255)
AS
UPDATE [dbo].[tblPaymentSource]
SET lngFKCompany = @lngFKCompany,
    strPaymentSource = @strPaymentSource,
    lngWPKPortalPaymentSource = @lngWPKPortalPaymentSource,
    lngWFKCompany = @lngWFKCompany,
    lngenmPortalStatus = @lngenmPortalStatus,
    strNESTPaymentSourceReference = @strNESTPaymentSourceReference
WHERE lngPKPaymentSource = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPaymentSourceByCompany]
    @lngFK [int]
AS
SELECT lngPKPaymentSource,
       lngFKCompany,
       strPaymentSource,
       lngWPKPortalPaymentSource,
       lngWFKCompany,
       lngenmPortalStatus,
       strNESTPaymentSourceReference
FROM [dbo].[tblPaymentSource]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPaymentSourceByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPaymentSource]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectPaymentSourceByDescriptionAndCompany]
    @strPaymentSource [nvarchar](255),
    @lngFKCompany [int]
AS
SELECT lngPKPaymentSource,
       lngFKCompany,
       strPaymentSource,
       lngWPKPortalPaymentSource,
       lngWFKCompany,
       lngenmPortalStatus,
       strNESTPaymentSourceReference
FROM [dbo].[tblPaymentSource]
WHERE strPaymentSource = @strPaymentSource AND lngFKCompany = @lngFKCompany
GO

CREATE PROCEDURE [dbo].[spxSelectNoneByFKForPaymentSourceByCompany]
    @lngFK [int]
AS
SELECT lngPKPaymentSource,
       lngFKCompany,
       strPaymentSource,
       lngWPKPortalPaymentSource,
       lngWFKCompany,
       lngenmPortalStatus,
       strNESTPaymentSourceReference
FROM [dbo].[tblPaymentSource]
WHERE lngFKCompany = @lngFK AND strPaymentSource = '(None)'
GO

CREATE PROCEDURE [dbo].[spxSelectPaymentSourceByEmployee]
    @lngFKEmployee [int]
AS
SELECT s.*
FROM [dbo].[tblPaymentSource] s
INNER JOIN [dbo].[tblEmployee] e ON e.lngFKPaymentSource = s.lngPKPaymentSource
WHERE e.lngPKEmployee = @lngFKEmployee
GO

CREATE PROCEDURE [dbo].[spxSelectPaymentSourceForNESTByCompany]
    @lngFKCompany [int]
AS
SELECT DISTINCT s.*
FROM [dbo].[tblPaymentSource] s
INNER JOIN [dbo].[tblPensionFund] f ON f.lngFKPaymentSource = s.lngPKPaymentSource
INNER JOIN [dbo].[tblBeneficiary] b ON b.lngPKBeneficiary = f.lngFKBeneficiary
WHERE s.lngFKCompany = @lngFKCompany AND ISNULL(b.strNESTEmployerRef, '') <> ''
GO
