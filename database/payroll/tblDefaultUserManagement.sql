-- tblDefaultUserManagement: the default user management rows, with the procedures of clsDALDefaultUserManagement.

CREATE TABLE [dbo].[tblDefaultUserManagement](
    [lngPKDefaultUserManagement] [int] IDENTITY(1,1) NOT NULL,
    [blnChangeEmployee] [bit] NOT NULL DEFAULT 0,
    [blnDeleteEmployee] [bit] NOT NULL DEFAULT 0,
    [blnViewEmployee] [bit] NOT NULL DEFAULT 0,
    [blnBackProcessEmployee] [bit] NOT NULL DEFAULT 0,
    [blnChangeCompany] [bit] NOT NULL DEFAULT 0,
    [blnViewCompany] [bit] NOT NULL DEFAULT 0,
    [blnCreateCompanies] [bit] NOT NULL DEFAULT 0,
    [blnSupervisor] [bit] NOT NULL DEFAULT 0,
    [blnFBI] [bit] NOT NULL DEFAULT 0,
    [blnBackupAllowed] [bit] NOT NULL DEFAULT 0,
    [blnShowReportSelection] [bit] NOT NULL DEFAULT 0,
    [blnHideBulletinMsg] [bit] NOT NULL DEFAULT 0,
    [blnAllowPayrollMode] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKDefaultUserManagement] PRIMARY KEY ([lngPKDefaultUserManagement])
)
GO

CREATE PROCEDURE [dbo].[spSelect1DefaultUserManagement]
    @lngPK [int]
AS
SELECT lngPKDefaultUserManagement,
       blnChangeEmployee,
       blnDeleteEmployee,
       blnViewEmployee,
       blnBackProcessEmployee,
       blnChangeCompany,
       blnViewCompany,
       blnCreateCompanies,
       blnSupervisor,
       blnFBI,
       blnBackupAllowed,
       blnShowReportSelection,
       blnHideBulletinMsg,
       blnAllowPayrollMode
FROM [dbo].[tblDefaultUserManagement]
WHERE lngPKDefaultUserManagement = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllDefaultUserManagement]
AS
SELECT lngPKDefaultUserManagement,
       blnChangeEmployee,
       blnDeleteEmployee,
       blnViewEmployee,
       blnBackProcessEmployee,
       blnChangeCompany,
       blnViewCompany,
       blnCreateCompanies,
       blnSupervisor,
       blnFBI,
       blnBackupAllowed,
       blnShowReportSelection,
       blnHideBulletinMsg,
       blnAllowPayrollMode
FROM [dbo].[tblDefaultUserManagement]
GO

CREATE PROCEDURE [dbo].[spDelete1DefaultUserManagement]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblDefaultUserManagement]
WHERE lngPKDefaultUserManagement = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllDefaultUserManagement]
AS
DELETE FROM [dbo].[tblDefaultUserManagement]
GO

CREATE PROCEDURE [dbo].[spInsertDefaultUserManagement]
    @blnChangeEmployee [bit],
    @blnDeleteEmployee [bit],
    @blnViewEmployee [bit],
    @blnBackProcessEmployee [bit],
    @blnChangeCompany [bit],
    @blnViewCompany [bit],
    @blnCreateCompanies [bit],
    @blnSupervisor [bit],
    @blnFBI [bit],
    @blnBackupAllowed [bit],
    @blnShowReportSelection [bit],
    @blnHideBulletinMsg [bit],
    @blnAllowPayrollMode [bit]
AS
INSERT INTO [dbo].[tblDefaultUserManagement] (blnChangeEmployee, blnDeleteEmployee, blnViewEmployee, blnBackProcessEmployee, blnChangeCompany, blnViewCompany, blnCreateCompanies, blnSupervisor, blnFBI, blnBackupAllowed, blnShowReportSelection, blnHideBulletinMsg, blnAllowPayrollMode)
VALUES (@blnChangeEmployee, @blnDeleteEmployee, @blnViewEmployee, @blnBackProcessEmployee, @blnChangeCompany, @blnViewCompany, @blnCreateCompanies, @blnSupervisor, @blnFBI, @blnBackupAllowed, @blnShowReportSelection, @blnHideBulletinMsg, @blnAllowPayrollMode)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateDefaultUserManagement]
    @lngPK [int],
    @blnChangeEmployee [bit],
    @blnDeleteEmployee [bit],
    @blnViewEmployee [bit],
    @blnBackProcessEmployee [bit],
    @blnChangeCompany [bit],
    @blnViewCompany [bit],
    @blnCreateCompanies [bit],
    @blnSupervisor [bit],
    @blnFBI [bit],
    @blnBackupAllowed [bit],
    @blnShowReportSelection [bit],
    @blnHideBulletinMsg [bit],
    @blnAllowPayrollMode [bit]
AS
UPDATE [dbo].[tblDefaultUserManagement]
SET blnChangeEmployee = @blnChangeEmployee,
    blnDeleteEmployee = @blnDeleteEmployee,
    blnViewEmployee = @blnViewEmployee,
    blnBackProcessEmployee = @blnBackProcessEmployee,
    blnChangeCompany = @blnChangeCompany,
    blnViewCompany = @blnViewCompany,
    blnCreateCompanies = @blnCreateCompanies,
    blnSupervisor = @blnSupervisor,
    blnFBI = @blnFBI,
    blnBackupAllowed = @blnBackupAllowed,
    blnShowReportSelection = @blnShowReportSelection,
    blnHideBulletinMsg = @blnHideBulletinMsg,
    blnAllowPayrollMode = @blnAllowPayrollMode
WHERE lngPKDefaultUserManagement = @lngPK
GO
