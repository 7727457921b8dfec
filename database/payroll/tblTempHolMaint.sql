-- tblTempHolMaint: the temp hol maint rows, with the procedures of clsDALTempHolMaint.

CREATE TABLE [dbo].[tblTempHolMaint](
    [lngPKTempHolMaint] [int] IDENTITY(1,1) NOT NULL,
    [strStaffNo] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTempHolMaint] PRIMARY KEY ([lngPKTempHolMaint])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempHolMaint]
    @lngPK [int]
AS
SELECT lngPKTempHolMaint,
       strStaffNo
FROM [dbo].[tblTempHolMaint]
WHERE lngPKTempHolMaint = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempHolMaint]
AS
SELECT lngPKTempHolMaint,
       strStaffNo
FROM [dbo].[tblTempHolMaint]
GO

CREATE PROCEDURE [dbo].[spDelete1TempHolMaint]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempHolMaint]
WHERE lngPKTempHolMaint = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempHolMaint]
AS
DELETE FROM [dbo].[tblTempHolMaint]
GO

CREATE PROCEDURE [dbo].[spInsertTempHolMaint]
    @strStaffNo [nvarchar](255)
AS
INSERT INTO [dbo].[tblTempHolMaint] (strStaffNo)
VALUES (@strStaffNo)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempHolMaint]
    @lngPK [int],
    @strStaffNo [nvarchar](255)
AS
UPDATE [dbo].[tblTempHolMaint]
SET strStaffNo = @strStaffNo
WHERE lngPKTempHolMaint = @lngPK
GO
