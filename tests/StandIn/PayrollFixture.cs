using System;
using System.IO;

namespace StandIn
{
    /// <summary>
    /// The collection fixture of the test projects that work on one payroll database: starts the
    /// stand-in once for the run with database "payroll" made from database/payroll/, points
    /// datafiles\payroll.ini beside the tests at it, as a program's settings file points at its
    /// server, and runs the statements that put a test's rows in place.
    /// </summary>
    public sealed class PayrollFixture : IDisposable
    {
        private static StandInServer mobjStandIn;

        public PayrollFixture()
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
}
