-- tblPortalUser: the portal's User rows.

CREATE TABLE [dbo].[tblPortalUser](
    [lngWPKPortalUser] [bigint] IDENTITY(1,1) NOT NULL,
    [dtmCreated] [datetime] NOT NULL DEFAULT '19000101',
    [lngEmailConfirmed] [int] NOT NULL DEFAULT 0,
    [lngenmContactType] [int] NOT NULL DEFAULT 0,
    [lngenmRole] [int] NOT NULL DEFAULT 0,
    [lngWFKPortalRegistration] [bigint] NOT NULL DEFAULT 0,
    [strEmailAddress] [nvarchar](255) NOT NULL DEFAULT '',
    [strEmailConfirmationHash] [nvarchar](255) NOT NULL DEFAULT '',
    [strForename] [nvarchar](255) NOT NULL DEFAULT '',
    [strMobileNumber] [nvarchar](255) NOT NULL DEFAULT '',
    [strPassword] [nvarchar](255) NOT NULL DEFAULT '',
    [strSessionToken] [nvarchar](255) NOT NULL DEFAULT '',
    [strSurname] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalUser] PRIMARY KEY ([lngWPKPortalUser])
)
GO
