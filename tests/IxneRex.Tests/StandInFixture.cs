using System;
using System.IO;
using StandIn;
using Xunit;

namespace IxneRex.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in once for the run with a portal database made from
    /// database/portal/, and points datafiles\portal.ini beside the tests at it.
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private readonly StandInServer mobjStandIn = new StandInServer("portal");

        public StandInFixture()
        {
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "portal.ini"), "portal");
        }

        public void Dispose()
        {
            mobjStandIn.Dispose();
        }
    }

    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<StandInFixture>
    {
    }
}
