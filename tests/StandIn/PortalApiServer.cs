using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Threading;

namespace StandIn
{
    /// <summary>
    /// Starts the portal Web API stand-in (stubs/PortalApi, built beforehand) from a copy of its
    /// folder whose datafiles\portal.ini points at a portal database of a SQL stand-in. The clients
    /// name port 55038, so when another test run holds it this waits until it is free.
    /// </summary>
    public sealed class PortalApiServer : IDisposable
    {
        private readonly string mstrFolder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        private Process mobjPortalApi;

        public PortalApiServer(StandInServer vobjSqlServer, string vstrDatabase)
        {
            string strBin = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar);
            string strBuilt = Path.Combine(vobjSqlServer.Root, "stubs", "PortalApi", "bin", Path.GetFileName(Path.GetDirectoryName(strBin)), "net48");
            Directory.CreateDirectory(mstrFolder);
            foreach (string strFile in Directory.GetFiles(strBuilt))
            {
                File.Copy(strFile, Path.Combine(mstrFolder, Path.GetFileName(strFile)));
            }
            vobjSqlServer.WriteIni(Path.Combine(mstrFolder, "datafiles", "portal.ini"), vstrDatabase);
            File.AppendAllLines(Path.Combine(mstrFolder, "datafiles", "portal.ini"), new[] { "ConnectString=Password=sa;Pooling=false" });

            for (DateTime dtmGiveUp = DateTime.Now.AddMinutes(10); ; Thread.Sleep(500))
            {
                if (mobjPortalApi == null || mobjPortalApi.HasExited)
                {
                    mobjPortalApi = Run(Path.Combine(mstrFolder, "data"));
                }
                else if (Listening())
                {
                    break;
                }
                if (DateTime.Now > dtmGiveUp)
                {
                    throw new TimeoutException("The portal Web API stand-in could not listen on localhost:55038.");
                }
            }
        }

        /// <summary>Adds a portal user, as the README says a user is added.</summary>
        public void AddUser(string vstrEmail, string vstrPassword, string vstrForename, string vstrSurname)
        {
            Run($"adduser \"{vstrEmail}\" \"{vstrPassword}\" \"{vstrForename}\" \"{vstrSurname}\"").WaitForExit();
        }

        private Process Run(string vstrArguments)
        {
            return Process.Start(new ProcessStartInfo("mono", $"\"{Path.Combine(mstrFolder, "PortalApi.exe")}\" {vstrArguments}") { UseShellExecute = false });
        }

        private static bool Listening()
        {
            try
            {
                using (TcpClient objClient = new TcpClient("localhost", 55038))
                {
                    return true;
                }
            }
            catch (SocketException)
            {
                return false;
            }
        }

        public void Dispose()
        {
            if (!mobjPortalApi.HasExited)
            {
                mobjPortalApi.Kill();
                mobjPortalApi.WaitForExit();
            }
            Directory.Delete(mstrFolder, true);
        }
    }
}
