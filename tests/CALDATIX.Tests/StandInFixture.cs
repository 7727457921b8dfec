using System;
using System.IO;
using StandIn;
using Xunit;

namespace CALDATIX.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in once for the run with a payroll database made from
    /// database/payroll/, and points datafiles\payroll.ini beside the tests at it, as a program's
    /// settings file points at its server.
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private readonly StandInServer mobjStandIn = new StandInServer("payroll");

        public StandInFixture()
        {
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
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
