-- tblPortalBeneficiary: the portal's Beneficiary rows.

CREATE TABLE [dbo].[tblPortalBeneficiary](
    [lngWPKPortalBeneficiary] [bigint] IDENTITY(1,1) NOT NULL,
    [blnDefaultRecord] [bit] NOT NULL DEFAULT 0,
    [blnPensions] [bit] NOT NULL DEFAULT 0,
    [lngPKPortalBeneficiary] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strAddress1] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress2] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress3] [nvarchar](255) NOT NULL DEFAULT '',
    [strAddress4] [nvarchar](255) NOT NULL DEFAULT '',
    [strBeneficiary] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmail] [nvarchar](255) NOT NULL DEFAULT '',
    [strNESTEmployerRef] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWEmployerIdentifier] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWPayPointCode] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWScheme] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWSchemeCategory] [nvarchar](255) NOT NULL DEFAULT '',
    [strNOWSchemeIndicator] [nvarchar](255) NOT NULL DEFAULT '',
    [strPhoneNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strPostcode] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalBeneficiary] PRIMARY KEY ([lngWPKPortalBeneficiary])
)
GO
