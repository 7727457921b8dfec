-- tblPortalPaySPP: the portal's PaySPP rows.

CREATE TABLE [dbo].[tblPortalPaySPP](
    [lngWPKPortalPaySPP] [bigint] IDENTITY(1,1) NOT NULL,
    [blnSPPNotDue] [bit] NOT NULL DEFAULT 0,
    [dblSPPAmount] [float] NOT NULL DEFAULT 0,
    [dtmSPPEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmSPPStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalPay] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strSPPNotDueReason] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalPaySPP] PRIMARY KEY ([lngWPKPortalPaySPP])
)
GO
