using System;
using System.Diagnostics;
using System.IO;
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

            // It says when it listens; while another run holds the port it exits, and is started again.
            for (DateTime dtmGiveUp = DateTime.Now.AddMinutes(10); !mblnListening; Thread.Sleep(500))
            {
                if (mobjPortalApi == null || mobjPortalApi.HasExited)
                {
                    mobjPortalApi = Run($"\"{DataFolder}\"", true);
                }
                if (DateTime.Now > dtmGiveUp)
                {
                    throw new TimeoutException("The portal Web API stand-in could not listen on localhost:55038.");
                }
            }
        }

        private volatile bool mblnListening;

        /// <summary>The folder where the stand-in keeps what it was sent.</summary>
        public string DataFolder => Path.Combine(mstrFolder, "data");

        /// <summary>Adds a portal user, as the README says a user is added.</summary>
        public void AddUser(string vstrEmail, string vstrPassword, string vstrForename, string vstrSurname)
        {
            Run($"adduser \"{vstrEmail}\" \"{vstrPassword}\" \"{vstrForename}\" \"{vstrSurname}\"").WaitForExit();
        }

        private Process Run(string vstrArguments, bool vblnServer = false)
        {
            Process objProcess = new Process { StartInfo = new ProcessStartInfo("mono", $"\"{Path.Combine(mstrFolder, "PortalApi.exe")}\" {vstrArguments}") { UseShellExecute = false, RedirectStandardOutput = vblnServer } };
            if (vblnServer)
            {
                objProcess.OutputDataReceived += (sender, e) => mblnListening |= e.Data != null && e.Data.StartsWith("PortalApi listening");
            }
            objProcess.Start();
            if (vblnServer)
            {
                objProcess.BeginOutputReadLine();
            }
            return objProcess;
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
