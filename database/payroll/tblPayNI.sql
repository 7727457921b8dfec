-- tblPayNI: the pay NI rows, with the procedures of clsDALPayNI.

CREATE TABLE [dbo].[tblPayNI](
    [lngPKPayNI] [int] IDENTITY(1,1) NOT NULL,
    [dblNIGrs] [float] NOT NULL DEFAULT 0,
    [lngFKLUNICode] [int] NOT NULL DEFAULT 0,
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [dblAboveUELEarn] [float] NOT NULL DEFAULT 0,
    [dblBFAboveUELEarn] [float] NOT NULL DEFAULT 0,
    [dblBFCOutContributions] [float] NOT NULL DEFAULT 0,
    [dblBFCOutEarn] [float] NOT NULL DEFAULT 0,
    [dblBFEeT2ErTEarn] [float] NOT NULL DEFAULT 0,
    [dblBFErT2UELEarn] [float] NOT NULL DEFAULT 0,
    [dblBFET2UAP] [float] NOT NULL DEFAULT 0,
    [dblBFET2UELEarn] [float] NOT NULL DEFAULT 0,
    [dblBFLEL2EeTEarn] [float] NOT NULL DEFAULT 0,
    [dblBFLEL2ETEarn] [float] NOT NULL DEFAULT 0,
    [dblBFLELToPriTEarn] [float] NOT NULL DEFAULT 0,
    [dblBFLELToSecTEarn] [float] NOT NULL DEFAULT 0,
    [dblBFNIEarnings] [float] NOT NULL DEFAULT 0,
    [dblBFNIEE] [float] NOT NULL DEFAULT 0,
    [dblBFNIEeRebate] [float] NOT NULL DEFAULT 0,
    [dblBFNIEeRefund] [float] NOT NULL DEFAULT 0,
    [dblBFNIER] [float] NOT NULL DEFAULT 0,
    [dblBFNIErRebate] [float] NOT NULL DEFAULT 0,
    [dblBFNIErRefund] [float] NOT NULL DEFAULT 0,
    [dblBFNIGrs] [float] NOT NULL DEFAULT 0,
    [dblBFNITotal] [float] NOT NULL DEFAULT 0,
    [dblBFPritToSecTEarn] [float] NOT NULL DEFAULT 0,
    [dblBFPriTToUAPEarn] [float] NOT NULL DEFAULT 0,
    [dblBFSecTToPriTEarn] [float] NOT NULL DEFAULT 0,
    [dblBFSecTToUAPEarn] [float] NOT NULL DEFAULT 0,
    [dblBFUAP2UEL] [float] NOT NULL DEFAULT 0,
    [dblBFUP2LELEarn] [float] NOT NULL DEFAULT 0,
    [dblCOutContributions] [float] NOT NULL DEFAULT 0,
    [dblCOutEarn] [float] NOT NULL DEFAULT 0,
    [dblEeT2ErTEarn] [float] NOT NULL DEFAULT 0,
    [dblErT2UELEarn] [float] NOT NULL DEFAULT 0,
    [dblET2UAP] [float] NOT NULL DEFAULT 0,
    [dblET2UELEarn] [float] NOT NULL DEFAULT 0,
    [dblLEL2EeTEarn] [float] NOT NULL DEFAULT 0,
    [dblLEL2ETEarn] [float] NOT NULL DEFAULT 0,
    [dblLELToPriTEarn] [float] NOT NULL DEFAULT 0,
    [dblLELToSecTEarn] [float] NOT NULL DEFAULT 0,
    [dblNIEarnings] [float] NOT NULL DEFAULT 0,
    [dblNIEE] [float] NOT NULL DEFAULT 0,
    [dblNIEeRebate] [float] NOT NULL DEFAULT 0,
    [dblNIEeRefund] [float] NOT NULL DEFAULT 0,
    [dblNIER] [float] NOT NULL DEFAULT 0,
    [dblNIErRebate] [float] NOT NULL DEFAULT 0,
    [dblNIErRefund] [float] NOT NULL DEFAULT 0,
    [dblNIHolAmt] [float] NOT NULL DEFAULT 0,
    [dblNITotal] [float] NOT NULL DEFAULT 0,
    [dblPriTToSecTEarn] [float] NOT NULL DEFAULT 0,
    [dblPriTToUAPEarn] [float] NOT NULL DEFAULT 0,
    [dblSecTToPriTEarn] [float] NOT NULL DEFAULT 0,
    [dblSecTToUAPEarn] [float] NOT NULL DEFAULT 0,
    [dblUAP2UEL] [float] NOT NULL DEFAULT 0,
    [dblUP2LELEarn] [float] NOT NULL DEFAULT 0,
    [strNIRefundNICode] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKPayNI] PRIMARY KEY ([lngPKPayNI])
)
GO

CREATE PROCEDURE [dbo].[spSelect1PayNI]
    @lngPK [int]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
WHERE lngPKPayNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectAllPayNI]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
GO

CREATE PROCEDURE [dbo].[spDelete1PayNI]
    @lngPK [int]
AS
DELETE FROM [dbo].[tblPayNI]
WHERE lngPKPayNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spDeleteAllPayNI]
AS
DELETE FROM [dbo].[tblPayNI]
GO

CREATE PROCEDURE [dbo].[spInsertPayNI]
    @lngFKLUNICode [int],
    @lngFKPay [int]
AS
INSERT INTO [dbo].[tblPayNI] (lngFKLUNICode, lngFKPay)
VALUES (@lngFKLUNICode, @lngFKPay)

-- The data layer reads the new key as an int.
SELECT CAST(SCOPE_IDENTITY() AS [int])
GO

CREATE PROCEDURE [dbo].[spUpdatePayNI]
    @lngPK [int],
    @lngFKLUNICode [int],
    @lngFKPay [int]
AS
UPDATE [dbo].[tblPayNI]
SET lngFKLUNICode = @lngFKLUNICode,
    lngFKPay = @lngFKPay
WHERE lngPKPayNI = @lngPK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayNIByLUNICode]
    @lngFK [int]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spSelectByFKForPayNIByPay]
    @lngFK [int]
AS
SELECT lngPKPayNI,
       lngFKLUNICode,
       lngFKPay
FROM [dbo].[tblPayNI]
WHERE lngFKPay = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayNIByLUNICode]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayNI]
WHERE lngFKLUNICode = @lngFK
GO

CREATE PROCEDURE [dbo].[spDeleteByFKForPayNIByPay]
    @lngFK [int]
AS
DELETE FROM [dbo].[tblPayNI]
WHERE lngFKPay = @lngFK
GO

-- The portal reader: the view vwPortalPayNI, written as a subquery, gives the columns of
-- dstxPortalPayNI, the NI code letter from tblLUNICode.

CREATE PROCEDURE [dbo].[spxSelectPortalPayNIByPay]
    @lngFKPay [int]
AS
SELECT lngPKPayNI,
       dblAboveUELEarn,
       dblBFAboveUELEarn,
       dblBFCOutContributions,
       dblBFCOutEarn,
       dblBFEeT2ErTEarn,
       dblBFErT2UELEarn,
       dblBFET2UAP,
       dblBFET2UELEarn,
       dblBFLEL2EeTEarn,
       dblBFLEL2ETEarn,
       dblBFLELToPriTEarn,
       dblBFLELToSecTEarn,
       dblBFNIEarnings,
       dblBFNIEE,
       dblBFNIEeRebate,
       dblBFNIEeRefund,
       dblBFNIER,
       dblBFNIErRebate,
       dblBFNIErRefund,
       dblBFNIGrs,
       dblBFNITotal,
       dblBFPritToSecTEarn,
       dblBFPriTToUAPEarn,
       dblBFSecTToPriTEarn,
       dblBFSecTToUAPEarn,
       dblBFUAP2UEL,
       dblBFUP2LELEarn,
       dblCOutContributions,
       dblCOutEarn,
       dblEeT2ErTEarn,
       dblErT2UELEarn,
       dblET2UAP,
       dblET2UELEarn,
       dblLEL2EeTEarn,
       dblLEL2ETEarn,
       dblLELToPriTEarn,
       dblLELToSecTEarn,
       dblNIEarnings,
       dblNIEE,
       dblNIEeRebate,
       dblNIEeRefund,
       dblNIER,
       dblNIErRebate,
       dblNIErRefund,
       dblNIGrs,
       dblNIHolAmt,
       dblNITotal,
       dblPriTToSecTEarn,
       dblPriTToUAPEarn,
       dblSecTToPriTEarn,
       dblSecTToUAPEarn,
       dblUAP2UEL,
       dblUP2LELEarn,
       lngFKPay,
       strNICode,
       strNIRefundNICode
FROM (SELECT n.*, ISNULL(l.strNICode, '') AS strNICode
    FROM [dbo].[tblPayNI] n
    LEFT JOIN [dbo].[tblLUNICode] l ON l.lngPKLUNICode = n.lngFKLUNICode) AS vwPortalPayNI
WHERE lngFKPay = @lngFKPay
GO
