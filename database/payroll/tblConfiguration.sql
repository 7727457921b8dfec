-- tblConfiguration: the configuration rows, with the procedures of clsDALConfiguration.

CREATE TABLE [dbo].[tblConfiguration](
    [lngPKConfiguration] [int] IDENTITY(1,1) NOT NULL,
    [blnAutoAdjustForStatutoryFunding] [bit] NOT NULL DEFAULT 0,
    [blnAutoAllocateFunding] [bit] NOT NULL DEFAULT 0,
    [blnClientCodeSet] [bit] NOT NULL DEFAULT 0,
    [blnCompRefInCompCbo] [bit] NOT NULL DEFAULT 0,
    [lngCustomerTypeEnum] [int] NOT NULL DEFAULT 0,
    [dtmDateLastArchived] [datetime] NOT NULL DEFAULT '19000101',
    [dtmDemoEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [blnDoNotAdjustEffectiveDates] [bit] NOT NULL DEFAULT 0,
    [blnEmploymentAgencyBilling] [bit] NOT NULL DEFAULT 0,
    [strEP45EmailSubject] [nvarchar](255) NOT NULL DEFAULT '',
    [strEP45FolderPath] [nvarchar](255) NOT NULL DEFAULT '',
    [strEP60FolderPath] [nvarchar](255) NOT NULL DEFAULT '',
    [strEPayslipFolderPath] [nvarchar](255) NOT NULL DEFAULT '',
    [blnFBINoDelay] [bit] NOT NULL DEFAULT 0,
    [blnHourlyNetCalculations] [bit] NOT NULL DEFAULT 0,
    [blnIncludeEOYDeclarations] [bit] NOT NULL DEFAULT 0,
    [blnLeaveClosed] [bit] NOT NULL DEFAULT 0,
    [strMAMUTIniLocation] [nvarchar](255) NOT NULL DEFAULT '',
    [strMAMUTInstanceName] [nvarchar](255) NOT NULL DEFAULT '',
    [strMAMUTServerName] [nvarchar](255) NOT NULL DEFAULT '',
    [lngMAMUTSystemDatabaseID] [int] NOT NULL DEFAULT 0,
    [strMigrationPath] [nvarchar](255) NOT NULL DEFAULT '',
    [blnNoParallelRun] [bit] NOT NULL DEFAULT 0,
    [strP32EmailSubject] [nvarchar](255) NOT NULL DEFAULT '',
    [strP32FolderPath] [nvarchar](255) NOT NULL DEFAULT '',
    [blnPasswordEmployeePayslips] [bit] NOT NULL DEFAULT 0,
    [blnPayrollLiteDemo] [bit] NOT NULL DEFAULT 0,
    [strPayslipEmailSubject] [nvarchar](255) NOT NULL DEFAULT '',
    [strPdfPayslipFilePath] [nvarchar](255) NOT NULL DEFAULT '',
    [lngPortNumber] [int] NOT NULL DEFAULT 0,
    [lngReportTimeDelay] [int] NOT NULL DEFAULT 0,
    [blnRTICompression] [bit] NOT NULL DEFAULT 0,
    [blnRTIEnabled] [bit] NOT NULL DEFAULT 0,
    [strSageJournalPath] [nvarchar](255) NOT NULL DEFAULT '',
    [blnSearchAllCompaniesForEmployee] [bit] NOT NULL DEFAULT 0,
    [lngSelectNumberofCompanies] [int] NOT NULL DEFAULT 0,
    [strServer] [nvarchar](255) NOT NULL DEFAULT '',
    [blnThreePartP45Stat] [bit] NOT NULL DEFAULT 0,
    [blnUseSystemDate] [bit] NOT NULL DEFAULT 0,
    [blnWinDefPrinter] [bit] NOT NULL DEFAULT 0,
    [lngFKUserOfSubmitter] [int] NOT NULL DEFAULT 0,
    [lngFKVariant] [int] NOT NULL DEFAULT 0,
    [lngEnumFeatureSet] [int] NOT NULL DEFAULT 0,
    [strVersion] [nvarchar](255) NOT NULL DEFAULT '',
    [blnPasswordP32Reports] [bit] NOT NULL DEFAULT 0,
    [blnUmbrellaCompany] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKConfiguration] PRIMARY KEY ([lngPKConfiguration])
)
GO

CREATE PROCEDURE [dbo].[spSelect1Configuration]
    @lngPK [int]
AS
SELECT lngPKConfiguration,
       lngFKUserOfSubmitter,
       lngFKVariant,
       lngEnumFeatureSet,
       strVersion
FROM [dbo].[tblConfiguration]
WHERE lngPKConfiguration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllConfiguration]
AS
SELECT lngPKConfiguration,
       lngFKUserOfSubmitter,
       lngFKVariant,
       lngEnumFeatureSet,
       strVersion
FROM [dbo].[tblConfiguration]
GO

CREATE PROCEDURE [dbo].[spDelete1Configuration]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblConfiguration]
WHERE lngPKConfiguration = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllConfiguration]
AS
DELETE FROM [dbo].[tblConfiguration]
GO

CREATE PROCEDURE [dbo].[spInsertConfiguration]
    @lngFKUserOfSubmitter [int],
    @lngFKVariant [int],
    @lngEnumFeatureSet [int],
    @strVersion [nvarchar](255)
AS
INSERT INTO [dbo].[tblConfiguration] (lngFKUserOfSubmitter, lngFKVariant, lngEnumFeatureSet, strVersion)
VALUES (@lngFKUserOfSubmitter, @lngFKVariant, @lngEnumFeatureSet, @strVersion)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateConfiguration]
    @lngPK [int],
    @lngFKUserOfSubmitter [int],
    @lngFKVariant [int],
    @lngEnumFeatureSet [int],
    @strVersion [nvarchar](255)
AS
UPDATE [dbo].[tblConfiguration]
SET lngFKUserOfSubmitter = @lngFKUserOfSubmitter,
    lngFKVariant = @lngFKVariant,
    lngEnumFeatureSet = @lngEnumFeatureSet,
    strVersion = @strVersion
WHERE lngPKConfiguration = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForConfigurationByUserOfSubmitter]
    @lngFK [int]
AS
SELECT lngPKConfiguration,
       lngFKUserOfSubmitter,
       lngFKVariant,
       lngEnumFeatureSet,
       strVersion
FROM [dbo].[tblConfiguration]
WHERE lngFKUserOfSubmitter = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForConfigurationByVariant]
    @lngFK [int]
AS
SELECT lngPKConfiguration,
       lngFKUserOfSubmitter,
       lngFKVariant,
       lngEnumFeatureSet,
       strVersion
FROM [dbo].[tblConfiguration]
WHERE lngFKVariant = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForConfigurationByUserOfSubmitter]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblConfiguration]
WHERE lngFKUserOfSubmitter = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForConfigurationByVariant]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblConfiguration]
WHERE lngFKVariant = @lngFK
GO
