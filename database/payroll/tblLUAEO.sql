-- tblLUAEO: the LUAEO rows that the entity layer DRADANIX reads and writes.

CREATE TABLE [dbo].[tblLUAEO](
    [lngPKLUAEO] [int] IDENTITY(1,1) NOT NULL,
    [strDescription] [nvarchar](255) NOT NULL DEFAULT '',
    CONSTRAINT [lngPKLUAEO] PRIMARY KEY ([lngPKLUAEO])
)
GO
