using System;
using System.Data.SqlClient;
using System.IO;
using StandIn;
using Xunit;

namespace TalbeTra.Tests
{
    /// <summary>
    /// Starts the SQL Server stand-in once for the run with a payroll database made from
    /// database/payroll/, points datafiles\payroll.ini beside the tests at it, and adds the rows
    /// that a test needs.
    /// </summary>
    public sealed class StandInFixture : IDisposable
    {
        private static StandInServer mobjStandIn;

        public StandInFixture()
        {
            mobjStandIn = new StandInServer("payroll");
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
        }

        /// <summary>Runs one statement with the values as @p0, @p1, ...; returns the first value it selects.</summary>
        public static int Execute(string vstrSQL, params object[] vobjValues)
        {
            using (SqlConnection cnn = new SqlConnection(mobjStandIn.ConnectionString("payroll")))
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
            mobjStandIn.Dispose();
        }
    }

    [CollectionDefinition("stand-in")]
    public class StandInCollection : ICollectionFixture<StandInFixture>
    {
    }
}
