' Maps a mapped drive letter such as "Z:" to the network path it is connected to, using the
' Windows networking calls in mpr.dll. LetterToUNC opens an enumeration of connected resources,
' reads one batch of entries into a fixed array, and scans it for a matching local name. It then
' closes the handle and returns the remote name, or a "Drive Letter Not Found" message.
Imports System.Runtime.InteropServices
Module modUNC

    Private Declare Function WNetOpenEnum Lib "mpr.dll" Alias "WNetOpenEnumA" _
      (ByVal dwScope As Integer, _
      ByVal dwType As Integer, _
      ByVal dwUsage As Integer, _
      ByRef lpNetResource As NETRESOURCE, _
      ByRef lphEnum As Integer) As Integer

    Private Declare Function WNetEnumResource Lib "mpr.dll" Alias "WNetEnumResourceA" _
      (ByVal hEnum As Integer, _
      ByRef lpcCount As Integer, _
      ByRef lpBuffer As NETRESOURCE, _
      ByRef lpBufferSize As Integer) As Integer

    Private Declare Function WNetCloseEnum Lib "mpr.dll" _
      (ByVal hEnum As Integer) As Integer

    Private Const RESOURCETYPE_ANY As Short = 0 '&H0
    Private Const RESOURCE_CONNECTED As Short = 1 '&H1

    ''' <summary>
    ''' The four name fields are held as Integer addresses, which LetterToUNC wraps in an IntPtr and
    ''' reads as ANSI strings to match the "A" versions of the calls.
    ''' </summary>
    Private Structure NETRESOURCE
        Dim dwScope As Integer
        Dim dwType As Integer
        Dim dwDisplayType As Integer
        Dim dwUsage As Integer
        Dim lpLocalName As Integer
        Dim lpRemoteName As Integer
        Dim lpComment As Integer
        Dim lpProvider As Integer
    End Structure

    Public Function LetterToUNC(ByRef DriveLetter As String) As String

        Dim NetResources(1023) As NETRESOURCE
        Dim Res As Integer
        Dim EntryCount As Integer
        Dim EnumHandle As Integer
        Dim EntryIndex As Integer
        Dim LocalName As String
        Dim Pointer As IntPtr
        Dim RemoteName As String
        Dim UNCPath As String

        ' EnumHandle receives the enumeration handle. It is passed as hEnum below and to
        ' WNetCloseEnum.
        Res = WNetOpenEnum(RESOURCE_CONNECTED, RESOURCETYPE_ANY, 0, NetResources(0), EnumHandle)
        ' This default is returned if the open fails, the enumeration fails, or no entry's local
        ' name matches.
        UNCPath = "Drive Letter Not Found"

        If Res = 0 And EnumHandle <> 0 Then

            ' EntryCount asks for up to 1024 entries and comes back holding how many were filled.
            ' The buffer is 32 bytes times 1024, which is 32768 bytes.
            EntryCount = 1024
            ' Only one call is made, so at most the 1024 entries that fit the array are searched.
            Res = WNetEnumResource(EnumHandle, EntryCount, NetResources(0), Len(NetResources(0)) * 1024)

            If Res = 0 Then
                For EntryIndex = 0 To EntryCount - 1
                    LocalName = ""
                    If NetResources(EntryIndex).lpLocalName <> 0 Then
                        Pointer = New IntPtr(NetResources(EntryIndex).lpLocalName)
                        LocalName = Marshal.PtrToStringAnsi(Pointer)
                    End If
                    ' The comparison ignores case, so "z:" matches a local name of "Z:", and the
                    ' first matching entry wins.
                    If UCase$(LocalName) = UCase$(DriveLetter) Then
                        RemoteName = ""
                        If NetResources(EntryIndex).lpRemoteName <> 0 Then
                            Pointer = New IntPtr(NetResources(EntryIndex).lpRemoteName)
                            RemoteName = Marshal.PtrToStringAnsi(Pointer)
                        End If
                        UNCPath = RemoteName
                        Exit For
                    End If
                Next
            End If

        End If

        ' The close result is not checked, and the returned value is just whatever UNCPath holds
        ' at this point.
        Res = WNetCloseEnum(EnumHandle)
        LetterToUNC = UNCPath

    End Function

End Module
