-- tblPortalPayHoliday: the portal's PayHoliday rows.

CREATE TABLE [dbo].[tblPortalPayHoliday](
    [lngWPKPortalPayHoliday] [bigint] IDENTITY(1,1) NOT NULL,
    [blnHolidayHours] [bit] NOT NULL DEFAULT 0,
    [blnReleaseHolCreds] [bit] NOT NULL DEFAULT 0,
    [dblBFHolCreditsAdjustment] [float] NOT NULL DEFAULT 0,
    [dblBFHolidayPayCreditsAccrued] [float] NOT NULL DEFAULT 0,
    [dblBFHolidayPayCreditsTaken] [float] NOT NULL DEFAULT 0,
    [dblHolidayCreditsAdjustment] [float] NOT NULL DEFAULT 0,
    [dblHolidayGPPer] [float] NOT NULL DEFAULT 0,
    [dblHolidayPayCreditsAccruedThisPeriod] [float] NOT NULL DEFAULT 0,
    [dblHolidayPayCreditsTaken] [float] NOT NULL DEFAULT 0,
    [dblHolidayTaken] [float] NOT NULL DEFAULT 0,
    [dblHolsAllowance] [float] NOT NULL DEFAULT 0,
    [dtmEndDate] [datetime] NOT NULL DEFAULT '19000101',
    [dtmStartDate] [datetime] NOT NULL DEFAULT '19000101',
    [lngFKPay] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalPay] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    CONSTRAINT [lngWPKPortalPayHoliday] PRIMARY KEY ([lngWPKPortalPayHoliday])
)
GO
