-- tblRTIDetails: the RTI details rows, with the procedures of clsDALRTIDetails.

CREATE TABLE [dbo].[tblRTIDetails](
    [lngPKRTIDetails] [int] IDENTITY(1,1) NOT NULL,
    [lngFKRTILog] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKRTIDetails] PRIMARY KEY ([lngPKRTIDetails])
)
GO

CREATE PROCEDURE [dbo].[spSelect1RTIDetails]
    @lngPK [int]
AS
SELECT lngPKRTIDetails,
       lngFKRTILog
FROM [dbo].[tblRTIDetails]
WHERE lngPKRTIDetails = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllRTIDetails]
AS
SELECT lngPKRTIDetails,
       lngFKRTILog
FROM [dbo].[tblRTIDetails]
GO

CREATE PROCEDURE [dbo].[spDelete1RTIDetails]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblRTIDetails]
WHERE lngPKRTIDetails = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllRTIDetails]
AS
DELETE FROM [dbo].[tblRTIDetails]
GO

CREATE PROCEDURE [dbo].[spInsertRTIDetails]
    @lngFKRTILog [int]
AS
INSERT INTO [dbo].[tblRTIDetails] (lngFKRTILog)
VALUES (@lngFKRTILog)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdateRTIDetails]
    @lngPK [int],
    @lngFKRTILog [int]
AS
UPDATE [dbo].[tblRTIDetails]
SET lngFKRTILog = @lngFKRTILog
WHERE lngPKRTIDetails = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForRTIDetailsByRTILog]
    @lngFK [int]
AS
SELECT lngPKRTIDetails,
       lngFKRTILog
FROM [dbo].[tblRTIDetails]
WHERE lngFKRTILog = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForRTIDetailsByRTILog]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblRTIDetails]
WHERE lngFKRTILog = @lngFK
GO
