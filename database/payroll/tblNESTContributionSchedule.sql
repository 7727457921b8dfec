-- tblNESTContributionSchedule: the NEST contribution schedule rows, with the procedures of clsDALNESTContributionSchedule.

CREATE TABLE [dbo].[tblNESTContributionSchedule](
    [lngPKNESTContributionSchedule] [int] IDENTITY(1,1) NOT NULL,
    [lngFKBeneficiary] [int] NOT NULL DEFAULT 0,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngFKPaymentSource] [int] NOT NULL DEFAULT 0,
    [strScheduleReference] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKNESTContributionSchedule] PRIMARY KEY ([lngPKNESTContributionSchedule])
)
GO

CREATE PROCEDURE [dbo].[spSelect1NESTContributionSchedule]
    @lngPK [int]
AS
SELECT lngPKNESTContributionSchedule,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       strScheduleReference
FROM [dbo].[tblNESTContributionSchedule]
WHERE lngPKNESTContributionSchedule = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllNESTContributionSchedule]
AS
SELECT lngPKNESTContributionSchedule,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       strScheduleReference
FROM [dbo].[tblNESTContributionSchedule]
GO

CREATE PROCEDURE [dbo].[spDelete1NESTContributionSchedule]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblNESTContributionSchedule]
WHERE lngPKNESTContributionSchedule = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllNESTContributionSchedule]
AS
DELETE FROM [dbo].[tblNESTContributionSchedule]
GO

CREATE PROCEDURE [dbo].[spInsertNESTContributionSchedule]
    @lngFKBeneficiary [int],
    @lngFKCompany [int],
    @lngFKPaymentSource [int],
    @strScheduleReference [nvarchar](255)
AS
INSERT INTO [dbo].[tblNESTContributionSchedule] (lngFKBeneficiary, lngFKCompany, lngFKPaymentSource, strScheduleReference)
VALUES (@lngFKBeneficiary, @lngFKCompany, @lngFKPaymentSource, @strScheduleReference)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateNESTContributionSchedule]
    @lngPK [int],
    @lngFKBeneficiary [int],
    @lngFKCompany [int],
    @lngFKPaymentSource [int],
    @strScheduleReference [nvarchar](255)
AS
UPDATE [dbo].[tblNESTContributionSchedule]
SET lngFKBeneficiary = @lngFKBeneficiary,
    lngFKCompany = @lngFKCompany,
    lngFKPaymentSource = @lngFKPaymentSource,
    strScheduleReference = @strScheduleReference
WHERE lngPKNESTContributionSchedule = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNESTContributionScheduleByBeneficiary]
    @lngFK [int]
AS
SELECT lngPKNESTContributionSchedule,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       strScheduleReference
FROM [dbo].[tblNESTContributionSchedule]
WHERE lngFKBeneficiary = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNESTContributionScheduleByCompany]
    @lngFK [int]
AS
SELECT lngPKNESTContributionSchedule,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       strScheduleReference
FROM [dbo].[tblNESTContributionSchedule]
WHERE lngFKCompany = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForNESTContributionScheduleByPaymentSource]
    @lngFK [int]
AS
SELECT lngPKNESTContributionSchedule,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       strScheduleReference
FROM [dbo].[tblNESTContributionSchedule]
WHERE lngFKPaymentSource = @lngFK
GO

CREATE PROCEDURE [dbo].[spxSelectNESTContributionScheduleByScheduleReference]
    @strScheduleReference [nvarchar](255)
AS
SELECT lngPKNESTContributionSchedule,
       lngFKBeneficiary,
       lngFKCompany,
       lngFKPaymentSource,
       strScheduleReference
FROM [dbo].[tblNESTContributionSchedule]
WHERE strScheduleReference = @strScheduleReference
GO
