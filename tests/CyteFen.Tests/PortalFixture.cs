using System;
using System.Collections.Generic;
using System.IO;
using CALDATIX;
using DraleRix.Generic;
using StandIn;
using Xunit;

namespace CyteFen.Tests
{
    /// <summary>
    /// Starts, once for the run, the SQL stand-in with a payroll and a portal database and the portal
    /// Web API stand-in on the portal one with the user payroll@example.com; the payroll database
    /// holds that user's login as its stored portal login, as the payroll program saves it. Mono
    /// keeps HKLM in files and fixes their folder at its first use: the run's HKLM is a folder of
    /// its own, so the portal address comes from no setting of the machine and a test's setting
    /// reaches no other run.
    /// </summary>
    public sealed class PortalFixture : IDisposable
    {
        private readonly string mstrRegistry = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        private readonly StandInServer mobjSqlServer = new StandInServer("payroll", "portal");
        private readonly PortalApiServer mobjPortalApi;

        public PortalFixture()
        {
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", mstrRegistry);
            mobjSqlServer.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
            mobjPortalApi = new PortalApiServer(mobjSqlServer, "portal");
            mobjPortalApi.AddUser("payroll@example.com", "pw-1", "Pay", "Roll");

            var drCredential = new BELNETIX.dstCredential.tblCredentialDataTable().NewtblCredentialRow();
            drCredential.strUsername = "payroll@example.com";
            drCredential.strPassword = "pw-1";
            var drAccount = new BELNETIX.dstAccount.tblAccountDataTable().NewtblAccountRow();
            drAccount.lngenmAccountType = (int)Enums.AccountType.Portal;
            var lsMessages = new List<clsBLLMessage>();
            Assert.True(new clsAccount().SaveDBAccount(drCredential, drAccount, ref lsMessages));
        }

        /// <summary>Where the portal Web API stand-in keeps what it was sent.</summary>
        public string PortalData => mobjPortalApi.DataFolder;

        /// <summary>Runs one statement on the payroll database with the values as @p0, @p1, ...; returns the key of the row it inserted.</summary>
        public int Execute(string vstrSQL, params object[] vobjValues)
        {
            return mobjSqlServer.Execute("payroll", vstrSQL, vobjValues);
        }

        public void Dispose()
        {
            mobjPortalApi.Dispose();
            mobjSqlServer.Dispose();
            if (Directory.Exists(mstrRegistry))
            {
                Directory.Delete(mstrRegistry, true);
            }
        }
    }

    [CollectionDefinition("portal")]
    public class PortalCollection : ICollectionFixture<PortalFixture>
    {
    }
}
