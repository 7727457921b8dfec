Imports System.IO
Imports Xunit

''' <summary>003's log and comments files, written through the Scripting stand-in as modMain writes them.</summary>
Public Class LogFileTests
    Implements IDisposable

    Private ReadOnly mstrFile As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(mstrFile)
    End Sub

    <Fact>
    Public Sub ATextFileHoldsTheLinesWritten()
        Dim objFileSystem As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
        Dim objStream = objFileSystem.CreateTextFile(mstrFile, True)
        objStream.WriteLine("Year End Migration")
        objStream.WriteBlankLines(1)
        objStream.WriteLine("Open Source Database Connection")
        objStream.Close()

        Assert.True(objFileSystem.FileExists(mstrFile))
        Assert.Equal("Year End Migration" & vbCrLf & vbCrLf & "Open Source Database Connection" & vbCrLf, File.ReadAllText(mstrFile))
    End Sub

    <Fact>
    Public Sub AnExistingFileIsOverwrittenOnlyWhenAsked()
        File.WriteAllText(mstrFile, "earlier log")
        Dim objFileSystem As New Scripting.FileSystemObject

        Assert.Throws(Of IOException)(Sub() objFileSystem.CreateTextFile(mstrFile, False))
        Assert.Equal("earlier log", File.ReadAllText(mstrFile))

        objFileSystem.CreateTextFile(mstrFile, True).Close()
        Assert.Equal("", File.ReadAllText(mstrFile))
    End Sub

End Class
