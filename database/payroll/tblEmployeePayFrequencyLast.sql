-- tblEmployeePayFrequencyLast: the EmployeePayFrequencyLast rows that the entity layer DRADANIX reads and writes.

CREATE TABLE [dbo].[tblEmployeePayFrequencyLast](
    [lngPKEmployeePayFrequencyLast] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeePayFrequencyLast] PRIMARY KEY ([lngPKEmployeePayFrequencyLast])
)
GO
