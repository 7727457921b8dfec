' Holds a private directory reference within the partial module modUpdateTables.
Imports System.IO

Partial Module modUpdateTables
    ''' <summary>
    ''' Starts as Nothing until assigned, so check it before use.
    ''' </summary>
    Private mdirDebugMessages As DirectoryInfo

End Module
