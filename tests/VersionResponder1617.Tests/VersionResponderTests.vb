Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The version responder's start and live proxy against the live-update stand-in
''' (stubs/LiveUpdate), started for each test on a free port with its own data folder.
''' </summary>
Public Class VersionResponderTests
    Implements IDisposable

    Private ReadOnly mstrData As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly mstrUrl As String
    Private ReadOnly mobjStandIn As Process

    Public Sub New()
        Directory.CreateDirectory(mstrData)
        ' Both tax years are present so that the test proves only the "1617" entry is shown, since
        ' the "1516" entry has different values. Its FileSize of 3000000000 is above
        ' Int32.MaxValue (2147483647), so the expected text "3000000000" fails if the size passes
        ' through a 32-bit integer anywhere on the way.
        File.WriteAllText(Path.Combine(mstrData, "releases.json"),
            "{""1516"": {""CurrentVersion"": ""15.9.0.0"", ""Filename"": ""Payroll1516.exe"", ""FileSize"": 1},
              ""1617"": {""CurrentVersion"": ""16.9.3.1"", ""Filename"": ""Payroll1617_93.exe"", ""FileSize"": 3000000000,
                         ""BulletinNumber"": ""93"", ""BulletinSubject"": ""Budget changes"", ""BulletinPath"": ""b/93.pdf"",
                         ""CYNETECCurrentVersion"": ""16.4.0.0"", ""CYNETECFilePath"": ""c/16.4.exe""}}")

        Dim objPort As New TcpListener(IPAddress.Loopback, 0)
        objPort.Start()
        Dim intPort = CType(objPort.LocalEndpoint, IPEndPoint).Port
        objPort.Stop()

        ' tests/<Project>/bin/<Configuration>/net48 -> the stand-in built in the same configuration
        Dim strBin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
        Dim strDll = Path.GetFullPath(Path.Combine(strBin, "..", "..", "..", "..", "..", "stubs", "LiveUpdate", "bin",
                                                   Path.GetFileName(Path.GetDirectoryName(strBin)), "net10.0", "LiveUpdate.dll"))
        ' The port and folder are quoted so a path with spaces stays one argument. Standard output
        ' is redirected so that the next line can read it, which requires UseShellExecute to be
        ' False.
        mobjStandIn = Process.Start(New ProcessStartInfo("dotnet", $"""{strDll}"" {intPort} ""{mstrData}""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        mobjStandIn.StandardOutput.ReadLine() ' its first line says it is listening

        ' The program's settings file gives the address; here the stand-in's port.
        mstrUrl = $"http://127.0.0.1:{intPort}/payroll/liveUpdate/versionResponse/VersionResponder.asmx"
        ' The settings type is reached by reflection from the program's assembly. Setting the
        ' indexer changes only the in-memory value (there is no Save), so the proxy created with
        ' its default constructor in the tests posts to mstrUrl.
        Dim objSettings = CType(GetType(frmMain).Assembly.GetType("VersionResponder1617.My.MySettings").
                                GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        objSettings("VersionResponder1617_zalsadex_VersionResponse_VersionResponse") = mstrUrl
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mobjStandIn.Kill()
        mobjStandIn.WaitForExit()
        Directory.Delete(mstrData, True)
    End Sub

    <Fact>
    Public Sub StartShowsTheStandInsReleaseForTheTaxYear()
        Using frm As New frmMain
            frm.Show()
            ' Each list item holds a field name in its text and the value in its first sub-item.
            ' ToDictionary throws on a repeated name, so each field must appear exactly once.
            Dim answers = CType(frm.Controls("lvwRelease"), ListView).Items.Cast(Of ListViewItem).
                ToDictionary(Function(i) i.Text, Function(i) i.SubItems(1).Text)
            Assert.Equal(New Dictionary(Of String, String) From {
                {"Service", mstrUrl}, {"CurrentVersion", "16.9.3.1"}, {"Filename", "Payroll1617_93.exe"},
                {"FileSize", "3000000000"}, {"BulletinNumber", "93"}, {"BulletinSubject", "Budget changes"},
                {"BulletinPath", "b/93.pdf"}, {"CYNETECCurrentVersion", "16.4.0.0"}, {"CYNETECFilePath", "c/16.4.exe"}},
                answers)
        End Using
    End Sub

    <Fact>
    Public Sub DownloadRecordedThroughTheProxyReachesTheStandIn()
        Using objService As New VersionResponder1617.zalsadex.VersionResponse.VersionResponse
            Assert.Equal("1", objService.LogDownload("1617", "CUST01", "Payroll"))
            Assert.Equal("Payroll1617_93.exe", objService.Filename("1617", "CUST02", "42"))
        End Using
        Assert.Equal({"LogDownload 1617 CUST01 Payroll", "FilenameAndWriteToDB 1617 CUST02 42"},
                     File.ReadAllLines(Path.Combine(mstrData, "downloads.txt")).
                         Select(Function(l) String.Join(" ", l.Split(ControlChars.Tab).Skip(1))))
    End Sub

End Class
