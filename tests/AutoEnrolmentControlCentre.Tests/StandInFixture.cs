using System;
using System.IO;
using StandIn;
using Xunit;

namespace AutoEnrolmentControlCentre.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in once for the run with a payroll database made from
    /// database/payroll/, and points datafiles\payroll.ini beside the tests at it; the tests add
    /// their rows through it.
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private static StandInServer mobjStandIn;

        public StandInFixture()
        {
            mobjStandIn = new StandInServer("payroll");
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
        }

        public static int Execute(string vstrSQL, params object[] vobjValues)
        {
            return mobjStandIn.Execute("payroll", vstrSQL, vobjValues);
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
