-- tblBeneficiary: the beneficiary rows, with the procedures of clsDALBeneficiary.

CREATE TABLE [dbo].[tblBeneficiary](
    [lngPKBeneficiary] [int] IDENTITY(1,1) NOT NULL,
    [lngFKBankAccount] [int] NOT NULL DEFAULT 0,
    [lngFKBeneficiaryType] [int] NOT NULL DEFAULT 0,
    [blnDefaultRecord] [bit] NOT NULL DEFAULT 0,
    [blnPensions] [bit] NOT NULL DEFAULT 0,
    [lngWPKBeneficiary] [int] NOT NULL DEFAULT 0,
    [lngenmPortalRowStatus] [int] NOT NULL DEFAULT 0,
    [strAddress1] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress2] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress3] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress4] [nvarchar](255) NOT NULL DEFAULT '',
    [strBeneficiary] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmail] [nvarchar](255) NOT NULL DEFAULT '',
    [strNESTEmployerRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWEmployerIdentifier] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWPayPointCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWScheme] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWSchemeCategory] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWSchemeIndicator] [nvarchar](255) NOT NULL DEFAULT '',
    [strPhoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strPostcode] [nvarchar](255) NOT NULL DEFAULT '',
    [blnLocked] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKBeneficiary] PRIMARY KEY ([lngPKBeneficiary])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Beneficiary]
    @lngPK [int]
AS
SELECT *
FROM [dbo].[tblBeneficiary]
WHERE lngPKBeneficiary = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllBeneficiary]
AS
SELECT *
FROM [dbo].[tblBeneficiary]
GO

CREATE PROCEDURE [dbo].[spDelete1Beneficiary]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblBeneficiary]
WHERE lngPKBeneficiary = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllBeneficiary]
AS
DELETE FROM [dbo].[tblBeneficiary]
GO

CREATE PROCEDURE [dbo].[spInsertBeneficiary]
    @lngFKBankAccount [int],
    @lngFKBeneficiaryType [int],
    @blnDefaultRecord [bit],
    @blnPensions [bit],
    @lngWPKBeneficiary [int],
    @lngenmPortalRowStatus [int],
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strBeneficiary [nvarchar](255),
    @strEmail [nvarchar](255),
    @strNESTEmployerRef [nvarchar](255),
    @strNOWEmployerIdentifier [nvarchar](255),
    @strNOWPayPointCode [nvarchar](255),
    @strNOWScheme [nvarchar](255),
    @strNOWSchemeCategory [nvarchar](255),
    @strNOWSchemeIndicator [nvarchar](255),
    @strPhoneNumber [nvarchar](255),
    @strPostcode [nvarchar](255)
AS
INSERT INTO [dbo].[tblBeneficiary] (lngFKBankAccount, lngFKBeneficiaryType, blnDefaultRecord, blnPensions, lngWPKBeneficiary, lngenmPortalRowStatus, strAddress1, strAddress2, strAddress3, strAddress4, strBeneficiary, strEmail, strNESTEmployerRef, strNOWEmployerIdentifier, strNOWPayPointCode, strNOWScheme, strNOWSchemeCategory, strNOWSchemeIndicator, strPhoneNumber, strPostcode)
VALUES (@lngFKBankAccount, @lngFKBeneficiaryType, @blnDefaultRecord, @blnPensions, @lngWPKBeneficiary, @lngenmPortalRowStatus, @strAddress1, @strAddress2, @strAddress3, @strAddress4, @strBeneficiary, @strEmail, @strNESTEmployerRef, @strNOWEmployerIdentifier, @strNOWPayPointCode, @strNOWScheme, @strNOWSchemeCategory, @strNOWSchemeIndicator, @strPhoneNumber, @strPostcode)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateBeneficiary]
    @lngPK [int],
    @lngFKBankAccount [int],
    @lngFKBeneficiaryType [int],
    @blnDefaultRecord [bit],
    @blnPensions [bit],
    @lngWPKBeneficiary [int],
    @lngenmPortalRowStatus [int],
    @strAddress1 [nvarchar](255),
    @strAddress2 [nvarchar](255),
    @strAddress3 [nvarchar](255),
    @strAddress4 [nvarchar](255),
    @strBeneficiary [nvarchar](255),
    @strEmail [nvarchar](255),
    @strNESTEmployerRef [nvarchar](255),
    @strNOWEmployerIdentifier [nvarchar](255),
    @strNOWPayPointCode [nvarchar](255),
    @strNOWScheme [nvarchar](255),
    @strNOWSchemeCategory [nvarchar](255),
    @strNOWSchemeIndicator [nvarchar](255),
    @strPhoneNumber [nvarchar](255),
    @strPostcode [nvarchar](255)
AS
UPDATE [dbo].[tblBeneficiary]
SET lngFKBankAccount = @lngFKBankAccount,
    lngFKBeneficiaryType = @lngFKBeneficiaryType,
    blnDefaultRecord = @blnDefaultRecord,
    blnPensions = @blnPensions,
    lngWPKBeneficiary = @lngWPKBeneficiary,
    lngenmPortalRowStatus = @lngenmPortalRowStatus,
    strAddress1 = @strAddress1,
    strAddress2 = @strAddress2,
    strAddress3 = @strAddress3,
    strAddress4 = @strAddress4,
    strBeneficiary = @strBeneficiary,
    strEmail = @strEmail,
    strNESTEmployerRef = @strNESTEmployerRef,
    strNOWEmployerIdentifier = @strNOWEmployerIdentifier,
    strNOWPayPointCode = @strNOWPayPointCode,
    strNOWScheme = @strNOWScheme,
    strNOWSchemeCategory = @strNOWSchemeCategory,
    strNOWSchemeIndicator = @strNOWSchemeIndicator,
    strPhoneNumber = @strPhoneNumber,
    strPostcode = @strPostcode
WHERE lngPKBeneficiary = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForBeneficiaryByBankAccount]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblBeneficiary]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForBeneficiaryByBeneficiaryType]
    @lngFK [int]
AS
SELECT *
FROM [dbo].[tblBeneficiary]
WHERE lngFKBeneficiaryType = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForBeneficiaryByBankAccount]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblBeneficiary]
WHERE lngFKBankAccount = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForBeneficiaryByBeneficiaryType]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblBeneficiary]
WHERE lngFKBeneficiaryType = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectBeneficiaryByBeneficiary]
    @strBeneficiary [nvarchar](255)
AS
SELECT *
FROM [dbo].[tblBeneficiary]
WHERE strBeneficiary = @strBeneficiary
GO

CREATE PROCEDURE [dbo].[spxSelectBeneficiaryByPKPay]
    @lngPKPay [int]
AS
SELECT DISTINCT b.*
FROM [dbo].[tblBeneficiary] b
INNER JOIN [dbo].[tblPensionFund] f ON f.lngFKBeneficiary = b.lngPKBeneficiary
INNER JOIN [dbo].[tblPayPensionFund] pf ON pf.lngFKPensionFund = f.lngPKPensionFund
WHERE pf.lngFKPay = @lngPKPay
GO

-- The portal readers: the view vwPortalBeneficiary, written as a subquery, gives the columns of
-- dstxPortalBeneficiary; a row waits for upload while its lngenmPortalRowStatus is not 0.

CREATE PROCEDURE [dbo].[spxSelectPortalBeneficiary]
    @lngPK [int]
AS
SELECT blnDefaultRecord,
       blnPensions,
       lngFKBankAccount,
       lngFKBeneficiaryType,
       lngPKBeneficiary,
       lngWPKBeneficiary,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strBeneficiary,
       strEmail,
       strNESTEmployerRef,
       strNOWEmployerIdentifier,
       strNOWPayPointCode,
       strNOWScheme,
       strNOWSchemeCategory,
       strNOWSchemeIndicator,
       strPhoneNumber,
       strPostcode
FROM (SELECT *
    FROM [dbo].[tblBeneficiary]) AS vwPortalBeneficiary
WHERE lngPKBeneficiary = @lngPK
GO

CREATE PROCEDURE [dbo].[spxSelectPortalBeneficiaryAll]
AS
SELECT blnDefaultRecord,
       blnPensions,
       lngFKBankAccount,
       lngFKBeneficiaryType,
       lngPKBeneficiary,
       lngWPKBeneficiary,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strBeneficiary,
       strEmail,
       strNESTEmployerRef,
       strNOWEmployerIdentifier,
       strNOWPayPointCode,
       strNOWScheme,
       strNOWSchemeCategory,
       strNOWSchemeIndicator,
       strPhoneNumber,
       strPostcode
FROM (SELECT *
    FROM [dbo].[tblBeneficiary]) AS vwPortalBeneficiary
GO

CREATE PROCEDURE [dbo].[spxSelectPortalBeneficiaryPendingUpload]
AS
SELECT blnDefaultRecord,
       blnPensions,
       lngFKBankAccount,
       lngFKBeneficiaryType,
       lngPKBeneficiary,
       lngWPKBeneficiary,
       lngenmPortalRowStatus,
       strAddress1,
       strAddress2,
       strAddress3,
       strAddress4,
       strBeneficiary,
       strEmail,
       strNESTEmployerRef,
       strNOWEmployerIdentifier,
       strNOWPayPointCode,
       strNOWScheme,
       strNOWSchemeCategory,
       strNOWSchemeIndicator,
       strPhoneNumber,
       strPostcode
FROM (SELECT *
    FROM [dbo].[tblBeneficiary]) AS vwPortalBeneficiary
WHERE lngenmPortalRowStatus <> 0
GO
