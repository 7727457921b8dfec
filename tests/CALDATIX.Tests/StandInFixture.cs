using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Xunit;

namespace CALDATIX.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in (stubs/SqlServer) once for the run, on a free port, with a
    /// payroll database made from database/payroll/, and points datafiles\payroll.ini beside the
    /// tests at it, as a program's settings file points at its server.
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private readonly string mstrData = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        private readonly Process mobjStandIn;

        public StandInFixture()
        {
            TcpListener objPort = new TcpListener(IPAddress.Loopback, 0);
            objPort.Start();
            int intPort = ((IPEndPoint)objPort.LocalEndpoint).Port;
            objPort.Stop();

            string strBin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar);
            string strRoot = Path.GetFullPath(Path.Combine(strBin, "..", "..", "..", "..", ".."));
            string strDll = Path.Combine(strRoot, "stubs", "SqlServer", "bin", Path.GetFileName(Path.GetDirectoryName(strBin)), "net10.0", "SqlServer.dll");
            Directory.CreateDirectory(mstrData);
            mobjStandIn = Process.Start(new ProcessStartInfo("dotnet",
                $"\"{strDll}\" --port {intPort} --data \"{mstrData}\" --create payroll=\"{Path.Combine(strRoot, "database", "payroll")}\"")
            {
                UseShellExecute = false
            });

            Directory.CreateDirectory(Path.Combine(strBin, "datafiles"));
            File.WriteAllLines(Path.Combine(strBin, "datafiles", "payroll.ini"), new[]
            {
                "[Database]", "Datasource=127.0.0.1," + intPort, "DatabaseName=payroll", "UserID=sa", "Authentication=SQL Server"
            });

            string strConnection = "";
            new BELNETIX.clsConnection().GetConnectionString(ref strConnection);
            for (int intTry = 0; ; intTry++)
            {
                try
                {
                    using (SqlConnection cnn = new SqlConnection(strConnection + ";Pooling=false"))
                    {
                        cnn.Open();
                    }
                    break;
                }
                catch (Exception) when (intTry < 120 && !mobjStandIn.HasExited)
                {
                    Thread.Sleep(500);
                }
            }
        }

        public void Dispose()
        {
            if (!mobjStandIn.HasExited)
            {
                mobjStandIn.Kill();
                mobjStandIn.WaitForExit();
            }
            Directory.Delete(mstrData, true);
        }
    }

    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<StandInFixture>
    {
    }
}
