-- tblEmployeePayFrequencyBF: the EmployeePayFrequencyBF rows that the entity layer DRADANIX reads and writes.

CREATE TABLE [dbo].[tblEmployeePayFrequencyBF](
    [lngPKEmployeePayFrequencyBF] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeePayFrequencyBF] PRIMARY KEY ([lngPKEmployeePayFrequencyBF])
)
GO
