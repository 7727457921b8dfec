-- tblPortalLUAEO: the portal's LUAEO rows.

CREATE TABLE [dbo].[tblPortalLUAEO](
    [lngWPKPortalLUAEO] [bigint] IDENTITY(1,1) NOT NULL,
    [blnCFDeficit] [bit] NOT NULL DEFAULT 0,
    [lngPKPortalLUAEO] [int] NOT NULL DEFAULT 0,
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngWPKPortalLUAEO] PRIMARY KEY ([lngWPKPortalLUAEO])
)
GO
