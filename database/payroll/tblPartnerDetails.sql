-- tblPartnerDetails: the partner details rows, with the procedures of clsDALPartnerDetails.

CREATE TABLE [dbo].[tblPartnerDetails](
    [lngPKPartnerDetails] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKPartnerDetails] PRIMARY KEY ([lngPKPartnerDetails])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PartnerDetails]
    @lngPK [int]
AS
SELECT lngPKPartnerDetails,
       lngFKEmployee
FROM [dbo].[tblPartnerDetails]
WHERE lngPKPartnerDetails = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPartnerDetails]
AS
SELECT lngPKPartnerDetails,
       lngFKEmployee
FROM [dbo].[tblPartnerDetails]
GO

CREATE PROCEDURE [dbo].[spDelete1PartnerDetails]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPartnerDetails]
WHERE lngPKPartnerDetails = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPartnerDetails]
AS
DELETE FROM [dbo].[tblPartnerDetails]
GO

CREATE PROCEDURE [dbo].[spInsertPartnerDetails]
    @lngFKEmployee [int]
AS
INSERT INTO [dbo].[tblPartnerDetails] (lngFKEmployee)
VALUES (@lngFKEmployee)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePartnerDetails]
    @lngPK [int],
    @lngFKEmployee [int]
AS
UPDATE [dbo].[tblPartnerDetails]
SET lngFKEmployee = @lngFKEmployee
WHERE lngPKPartnerDetails = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPartnerDetailsByEmployee]
    @lngFK [int]
AS
SELECT lngPKPartnerDetails,
       lngFKEmployee
FROM [dbo].[tblPartnerDetails]
WHERE lngFKEmployee = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPartnerDetailsByEmployee]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPartnerDetails]
WHERE lngFKEmployee = @lngFK
GO
