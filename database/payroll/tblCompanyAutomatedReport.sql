-- tblCompanyAutomatedReport: the company automated report rows, with the procedures of clsDALCompanyAutomatedReport.

CREATE TABLE [dbo].[tblCompanyAutomatedReport](
    [lngPKCompanyAutomatedReport] [int] IDENTITY(1,1) NOT NULL,
    [lngReportNumber] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKLUPayFrequency] [int] NOT NULL DEFAULT 0,
    [blnFinalReport] [bit] NOT NULL DEFAULT 0,
    [blnCheckingReport] [bit] NOT NULL DEFAULT 0,
    [lngEnumAction] [int] NOT NULL DEFAULT 0,
    [lngenmRecipient] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKCompanyAutomatedReport] PRIMARY KEY ([lngPKCompanyAutomatedReport])
)
GO

CREATE PROCEDURE [dbo].[spSelect1CompanyAutomatedReport]
    @lngPK [int]
AS
SELECT lngPKCompanyAutomatedReport,
       lngFKCompany,
       lngFKLUPayFrequency,
       blnFinalReport,
       blnCheckingReport,
       lngEnumAction,
       lngenmRecipient
FROM [dbo].[tblCompanyAutomatedReport]
WHERE lngPKCompanyAutomatedReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllCompanyAutomatedReport]
AS
SELECT lngPKCompanyAutomatedReport,
       lngFKCompany,
       lngFKLUPayFrequency,
       blnFinalReport,
       blnCheckingReport,
       lngEnumAction,
       lngenmRecipient
FROM [dbo].[tblCompanyAutomatedReport]
GO

CREATE PROCEDURE [dbo].[spDelete1CompanyAutomatedReport]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblCompanyAutomatedReport]
WHERE lngPKCompanyAutomatedReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllCompanyAutomatedReport]
AS
DELETE FROM [dbo].[tblCompanyAutomatedReport]
GO

CREATE PROCEDURE [dbo].[spInsertCompanyAutomatedReport]
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @blnFinalReport [bit],
    @blnCheckingReport [bit],
    @lngEnumAction [int],
    @lngenmRecipient [int]
AS
INSERT INTO [dbo].[tblCompanyAutomatedReport] (lngFKCompany, lngFKLUPayFrequency, blnFinalReport, blnCheckingReport, lngEnumAction, lngenmRecipient)
VALUES (@lngFKCompany, @lngFKLUPayFrequency, @blnFinalReport, @blnCheckingReport, @lngEnumAction, @lngenmRecipient)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateCompanyAutomatedReport]
    @lngPK [int],
    @lngFKCompany [int],
    @lngFKLUPayFrequency [int],
    @blnFinalReport [bit],
    @blnCheckingReport [bit],
    @lngEnumAction [int],
    @lngenmRecipient [int]
AS
UPDATE [dbo].[tblCompanyAutomatedReport]
SET lngFKCompany = @lngFKCompany,
    lngFKLUPayFrequency = @lngFKLUPayFrequency,
    blnFinalReport = @blnFinalReport,
    blnCheckingReport = @blnCheckingReport,
    lngEnumAction = @lngEnumAction,
    lngenmRecipient = @lngenmRecipient
WHERE lngPKCompanyAutomatedReport = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForCompanyAutomatedReportByCompany]
    @lngFK [int]
AS
SELECT lngPKCompanyAutomatedReport,
       lngFKCompany,
       lngFKLUPayFrequency,
       blnFinalReport,
       blnCheckingReport,
       lngEnumAction,
       lngenmRecipient
FROM [dbo].[tblCompanyAutomatedReport]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAutomatedReportByCompany]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAutomatedReport]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForCompanyAutomatedReportByLUPayFrequency]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblCompanyAutomatedReport]
WHERE lngFKLUPayFrequency = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectCompanyAutomatedReport]
    @strCompanyPKs [nvarchar](255),
    @blnFinalReport [bit],
    @blnCheckingReport [bit],
    @lngFKLUPayFrequency [int],
    @lngFKSection [int],
    @blnSelectEitherFinalOrCheckingReport [bit]
AS
SELECT r.*, c.strCompanyName
FROM [dbo].[tblCompanyAutomatedReport] r
INNER JOIN [dbo].[tblCompany] c ON c.lngPKCompany = r.lngFKCompany
WHERE (@strCompanyPKs = '' OR ',' + REPLACE(@strCompanyPKs, ' ', '') + ',' LIKE '%,' + CAST(r.lngFKCompany AS nvarchar(20)) + ',%')
    AND (@lngFKLUPayFrequency = 0 OR r.lngFKLUPayFrequency = @lngFKLUPayFrequency)
    AND (@lngFKSection = 0 OR c.lngFKSection = @lngFKSection)
    AND ((@blnSelectEitherFinalOrCheckingReport = 1 AND (r.blnFinalReport = @blnFinalReport OR r.blnCheckingReport = @blnCheckingReport))
        OR (@blnSelectEitherFinalOrCheckingReport = 0 AND r.blnFinalReport = @blnFinalReport AND r.blnCheckingReport = @blnCheckingReport))
GO
