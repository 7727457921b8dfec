-- tblLUAEO: the attachment of earnings order types that the entity layer DRADANIX reads and writes;
-- the database upgrade (002) adds to them.

CREATE TABLE [dbo].[tblLUAEO](
    [lngPKLUAEO] [int] IDENTITY(1,1) NOT NULL,
    [lngSortOrder] [int] NOT NULL DEFAULT 0,
    [lngFKLUAEOIssuingBody] [int] NOT NULL DEFAULT 0,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    [blnCFDeficit] [bit] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKLUAEO] PRIMARY KEY ([lngPKLUAEO])
)
GO
