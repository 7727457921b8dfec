using System;
using StandIn;
using Xunit;

namespace DRADANIX.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in once for the run with a payroll database made from
    /// database/payroll/, and opens clsQTACBL on it as the programs do: the database file name,
    /// the server of payroll.ini, the placeholder password, the connect timeout "15".
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private readonly StandInServer mobjStandIn = new StandInServer("payroll");

        public StandInFixture()
        {
            QTACBL = new clsQTACBL();
            QTACBL.QGoldDatabaseType = 1;
            Assert.True(QTACBL.QGoldOpenConnection("payroll.mdf", "", "<database-password>", "", DataSource, "Pooling=false", "", "15", false));
        }

        public clsQTACBL QTACBL { get; }

        public string DataSource => "127.0.0.1," + mobjStandIn.Port;

        /// <summary>Runs SQL that puts a test's rows in place; returns the key of the row it inserted.</summary>
        public int Execute(string vstrSQL)
        {
            return mobjStandIn.Execute("payroll", vstrSQL);
        }

        public void Dispose()
        {
            QTACBL.QGoldCloseConnection();
            mobjStandIn.Dispose();
        }
    }

    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<StandInFixture>
    {
    }
}
