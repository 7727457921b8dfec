-- tblPortalPaymentSource: the portal's PaymentSource rows.

CREATE TABLE [dbo].[tblPortalPaymentSource](
    [lngWPKPortalPaymentSource] [bigint] IDENTITY(1,1) NOT NULL,
    [lngFKCompany] [int] NOT NULL DEFAULT 0,
    [lngPKPaymentSource] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalCompany] [bigint] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strPaymentSource] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalPaymentSource] PRIMARY KEY ([lngWPKPortalPaymentSource])
)
GO
