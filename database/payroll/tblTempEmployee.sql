-- tblTempEmployee: the temp employee rows, with the procedures of clsDALTempEmployee.

CREATE TABLE [dbo].[tblTempEmployee](
    [lngPKTempEmployee] [int] IDENTITY(1,1) NOT NULL,
    [strStaffNo] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTempEmployee] PRIMARY KEY ([lngPKTempEmployee])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempEmployee]
    @lngPK [int]
AS
SELECT lngPKTempEmployee,
       strStaffNo
FROM [dbo].[tblTempEmployee]
WHERE lngPKTempEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempEmployee]
AS
SELECT lngPKTempEmployee,
       strStaffNo
FROM [dbo].[tblTempEmployee]
GO

CREATE PROCEDURE [dbo].[spDelete1TempEmployee]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempEmployee]
WHERE lngPKTempEmployee = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempEmployee]
AS
DELETE FROM [dbo].[tblTempEmployee]
GO

CREATE PROCEDURE [dbo].[spInsertTempEmployee]
    @strStaffNo [nvarchar](255)
AS
INSERT INTO [dbo].[tblTempEmployee] (strStaffNo)
VALUES (@strStaffNo)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempEmployee]
    @lngPK [int],
    @strStaffNo [nvarchar](255)
AS
UPDATE [dbo].[tblTempEmployee]
SET strStaffNo = @strStaffNo
WHERE lngPKTempEmployee = @lngPK
GO
