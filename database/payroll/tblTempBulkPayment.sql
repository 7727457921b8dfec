-- tblTempBulkPayment: the temp bulk payment rows, with the procedures of clsDALTempBulkPayment.

CREATE TABLE [dbo].[tblTempBulkPayment](
    [lngPKTempBulkPayment] [int] IDENTITY(1,1) NOT NULL,
    [strStaffNo] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKTempBulkPayment] PRIMARY KEY ([lngPKTempBulkPayment])
)
GO

CREATE PROCEDURE [dbo].[spSelect1TempBulkPayment]
    @lngPK [int]
AS
SELECT lngPKTempBulkPayment,
       strStaffNo
FROM [dbo].[tblTempBulkPayment]
WHERE lngPKTempBulkPayment = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllTempBulkPayment]
AS
SELECT lngPKTempBulkPayment,
       strStaffNo
FROM [dbo].[tblTempBulkPayment]
GO

CREATE PROCEDURE [dbo].[spDelete1TempBulkPayment]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblTempBulkPayment]
WHERE lngPKTempBulkPayment = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllTempBulkPayment]
AS
DELETE FROM [dbo].[tblTempBulkPayment]
GO

CREATE PROCEDURE [dbo].[spInsertTempBulkPayment]
    @strStaffNo [nvarchar](255)
AS
INSERT INTO [dbo].[tblTempBulkPayment] (strStaffNo)
VALUES (@strStaffNo)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateTempBulkPayment]
    @lngPK [int],
    @strStaffNo [nvarchar](255)
AS
UPDATE [dbo].[tblTempBulkPayment]
SET strStaffNo = @strStaffNo
WHERE lngPKTempBulkPayment = @lngPK
GO
