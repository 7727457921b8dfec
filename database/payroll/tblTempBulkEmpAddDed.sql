-- tblTempBulkEmpAddDed: the temp bulk emp add ded rows, with the procedures of clsDALTempBulkEmpAddDed.

CREATE TABLE [dbo].[tblTempBulkEmpAddDed](
    [lngPKTempBulkEmpAddDed] [int] IDENTITY(1,1) NOT NULL,
    [strStaffNo] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTempBulkEmpAddDed] PRIMARY KEY ([lngPKTempBulkEmpAddDed])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempBulkEmpAddDed]
    @lngPK [int]
AS
SELECT lngPKTempBulkEmpAddDed,
       strStaffNo
FROM [dbo].[tblTempBulkEmpAddDed]
WHERE lngPKTempBulkEmpAddDed = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempBulkEmpAddDed]
AS
SELECT lngPKTempBulkEmpAddDed,
       strStaffNo
FROM [dbo].[tblTempBulkEmpAddDed]
GO

CREATE PROCEDURE [dbo].[spDelete1TempBulkEmpAddDed]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempBulkEmpAddDed]
WHERE lngPKTempBulkEmpAddDed = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempBulkEmpAddDed]
AS
DELETE FROM [dbo].[tblTempBulkEmpAddDed]
GO

CREATE PROCEDURE [dbo].[spInsertTempBulkEmpAddDed]
    @strStaffNo [nvarchar](255)
AS
INSERT INTO [dbo].[tblTempBulkEmpAddDed] (strStaffNo)
VALUES (@strStaffNo)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempBulkEmpAddDed]
    @lngPK [int],
    @strStaffNo [nvarchar](255)
AS
UPDATE [dbo].[tblTempBulkEmpAddDed]
SET strStaffNo = @strStaffNo
WHERE lngPKTempBulkEmpAddDed = @lngPK
GO
