-- tblEmployeePayFrequencyCurr: the EmployeePayFrequencyCurr rows that the entity layer DRADANIX reads and writes.

CREATE TABLE [dbo].[tblEmployeePayFrequencyCurr](
    [lngPKEmployeePayFrequencyCurr] [int] IDENTITY(1,1) NOT NULL,
    [lngFKEmployee] [int] NOT NULL DEFAULT 0,
    CONSTRAINT [lngPKEmployeePayFrequencyCurr] PRIMARY KEY ([lngPKEmployeePayFrequencyCurr])
)
GO
