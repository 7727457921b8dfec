using System;
using System.Data.SqlClient;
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
        /// Runs one parameterised statement; @p0, @p1, ... take the values. Returns the new key
        /// when the statement is an INSERT.
        /// </summary>
        public int Execute(string vstrSQL, params object[] vobjValues)
        {
            using (SqlConnection cnn = new SqlConnection(mobjStandIn.ConnectionString("payroll")))
            using (SqlCommand cmd = new SqlCommand(vstrSQL + (vstrSQL.StartsWith("INSERT") ? "; SELECT CAST(SCOPE_IDENTITY() AS int)" : ""), cnn))
            {
                for (int i = 0; i < vobjValues.Length; i++)
                {
                    cmd.Parameters.AddWithValue("@p" + i, vobjValues[i]);
                }
                cnn.Open();
                return Convert.ToInt32(cmd.ExecuteScalar() ?? 0);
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
