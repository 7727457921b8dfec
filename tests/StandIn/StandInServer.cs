using System;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace StandIn
{
    /// <summary>
    /// Starts the SQL Server stand-in (stubs/SqlServer) on a free port, each database named made afresh
    /// from a folder of database/ ("payroll2" or "payroll2=payroll" from database/payroll, "portal" from
    /// database/portal) or another folder ("Demo=/tmp/x/sql"), and writes the payroll.ini files that
    /// point a program at one of them.
    /// </summary>
    public sealed class StandInServer : IDisposable
    {
        private readonly string mstrData = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        private readonly Process mobjStandIn;

        public int Port { get; }
        public string Root { get; }

        public StandInServer(params string[] vstrDatabases)
        {
            TcpListener objPort = new TcpListener(IPAddress.Loopback, 0);
            objPort.Start();
            Port = ((IPEndPoint)objPort.LocalEndpoint).Port;
            objPort.Stop();

            string strBin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar);
            Root = strBin;
            while (!Directory.Exists(Path.Combine(Root, "database")))
            {
                Root = Path.GetDirectoryName(Root);
            }
            string strDll = Path.Combine(Root, "stubs", "SqlServer", "bin", Path.GetFileName(Path.GetDirectoryName(strBin)), "net10.0", "SqlServer.dll");
            string strArgs = $"\"{strDll}\" --port {Port} --data \"{mstrData}\"";
            foreach (string strDatabase in vstrDatabases)
            {
                string[] strParts = strDatabase.Split('=');
                string strFolder = strParts.Length > 1 ? strParts[1] : strDatabase.StartsWith("portal") ? "portal" : "payroll";
                strArgs += $" --create {strParts[0]}=\"{Path.Combine(Root, "database", strFolder)}\"";
            }
            Directory.CreateDirectory(mstrData);
            mobjStandIn = Process.Start(new ProcessStartInfo("dotnet", strArgs) { UseShellExecute = false });

            for (int intTry = 0; ; intTry++)
            {
                try
                {
                    using (SqlConnection cnn = new SqlConnection(ConnectionString(vstrDatabases.Length > 0 ? vstrDatabases[0].Split('=')[0] : "master")))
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

        /// <summary>The folder where the stand-in keeps its database files.</summary>
        public string DataFolder => mstrData;

        public string ConnectionString(string vstrDatabase)
        {
            return $"Data Source=127.0.0.1,{Port};Initial Catalog={vstrDatabase};User ID=sa;Password=sa;Pooling=false";
        }

        /// <summary>Writes vstrIniFile ([Database] section) pointing at vstrDatabase on this stand-in.</summary>
        public void WriteIni(string vstrIniFile, string vstrDatabase)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(vstrIniFile));
            File.WriteAllLines(vstrIniFile, new[]
            {
                "[Database]", "Datasource=127.0.0.1," + Port, "DatabaseName=" + vstrDatabase, "UserID=sa", "Authentication=SQL Server"
            });
        }

        /// <summary>
        /// Runs one statement on vstrDatabase with the values as @p0, @p1, ...; returns the first
        /// value it selects, else the key of the row it inserted.
        /// </summary>
        public int Execute(string vstrDatabase, string vstrSQL, params object[] vobjValues)
        {
            using (SqlConnection cnn = new SqlConnection(ConnectionString(vstrDatabase)))
            {
                SqlCommand cmd = new SqlCommand(vstrSQL + "; SELECT CAST(SCOPE_IDENTITY() AS int)", cnn);
                for (int intValue = 0; intValue < vobjValues.Length; intValue++)
                {
                    cmd.Parameters.AddWithValue("@p" + intValue, vobjValues[intValue]);
                }
                cnn.Open();
                return Convert.ToInt32(cmd.ExecuteScalar());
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
}
