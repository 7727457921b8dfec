using System;
using System.IO;
using StandIn;
using Xunit;

namespace PayrollManagementControlCentre1617.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in once for the run with a payroll database made from
    /// database/payroll/, points datafiles\payroll.ini beside the tests at it, and runs the rows
    /// the tests start from into it.
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private readonly StandInServer mobjStandIn = new StandInServer("payroll");

        public StandInFixture()
        {
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
        }

        /// <summary>
        /// Runs one INSERT with the values as @p0, @p1, ...; returns the new row's key.
        /// </summary>
        public int Execute(string vstrSQL, params object[] vobjValues)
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
