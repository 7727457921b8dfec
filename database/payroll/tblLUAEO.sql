-- tblLUAEO: the attachment of earnings order types (the rows 002's upgrade adds to), read by the
-- migration utility through RALNOVEL.

CREATE TABLE [dbo].[tblLUAEO](
    [lngPKLUAEO] [int] IDENTITY(1,1) NOT NULL,
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [lngFKLUAEOIssuingBody] [int] NOT NULL DEFAULT 0,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [blnCFDeficit] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUAEO] PRIMARY KEY ([lngPKLUAEO])
)
GO
