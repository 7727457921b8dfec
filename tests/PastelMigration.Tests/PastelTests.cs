/*
 * Tests how clsPastelBLL lists companies, checks a Company.ini and runs a query, all within a
 * random temp folder. The constructor writes an Employee script into the folder's sql subfolder
 * and starts a StandInServer that builds database Demo from it. It also writes payroll.ini and a
 * Company.ini with three company lines and a LastUsed line. Dispose stops the server and then
 * deletes the folder and everything in it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using StandIn;
using Xunit;

namespace PastelMigration.Tests
{
    /// <summary>
    /// The companies of a Company.ini and a query against one company's data, which the
    /// SQL Server stand-in serves as database Demo (the demo company's folder name).
    /// </summary>
    public sealed class PastelTests : IDisposable
    {
        /// <summary>
        /// Ends in a separator so the paths below can be built by plain concatenation, e.g.
        /// mstrFolder + "sql" becomes the sql subfolder.
        /// </summary>
        private readonly string mstrFolder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) + Path.DirectorySeparatorChar;
        private readonly StandInServer mobjStandIn;

        public PastelTests()
        {
            Directory.CreateDirectory(mstrFolder + "sql");
            // The GO line splits the script into two batches, so the table exists before the two
            // inserts run.
            File.WriteAllText(mstrFolder + "sql/Employee.sql",
                "CREATE TABLE Employee (strCode nvarchar(10) NOT NULL, strSurname nvarchar(50) NOT NULL)\nGO\n" +
                "INSERT INTO Employee (strCode, strSurname) VALUES ('E001', 'Smith')\nINSERT INTO Employee (strCode, strSurname) VALUES ('E002', 'Jones')\n");
            // The part before = names the database and the part after it names the folder its
            // scripts come from. The constructor returns only once Demo accepts a connection.
            mobjStandIn = new StandInServer("Demo=" + mstrFolder + "sql");
            mobjStandIn.WriteIni(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "datafiles", "payroll.ini"), "payroll");
            File.WriteAllLines(mstrFolder + "Company.ini", new[] { "[Companies]", "Company1=Demo Company", "Company2=Acme", "Company3=Brown and Sons", "LastUsed=Acme" });
        }

        public void Dispose()
        {
            mobjStandIn.Dispose();
            Directory.Delete(mstrFolder, true);
        }

        [Fact]
        public void TheCompanyLinesAreListedWithTheirFolders()
        {
            IList<clsCompanyINIDetail> lstCompanies = new List<clsCompanyINIDetail>();

            Assert.True(new clsPastelBLL().GetPastelCompanies(ref lstCompanies, mstrFolder));

            // Each CompanyN line becomes one entry, in file order, whose folder sits in
            // mstrFolder. The demo company maps to the folder Demo, not its own name, and LastUsed
            // yields no entry.
            Assert.Equal(new[] { "Demo Company|" + mstrFolder + "Demo", "Acme|" + mstrFolder + "Acme", "Brown and Sons|" + mstrFolder + "Brown and Sons" },
                lstCompanies.Select(c => c.CompanyName + "|" + c.CompanyDataLocation));
        }

        [Fact]
        public void OnlyAFileWithACompanyLinePassesTheCheck()
        {
            // Has the section and a LastUsed entry but no CompanyN line, so the check must reject
            // it.
            File.WriteAllLines(mstrFolder + "Other.ini", new[] { "[Companies]", "LastUsed=Acme" });
            clsPastelBLL objPastel = new clsPastelBLL();

            Assert.True(objPastel.ValidateINIFile(mstrFolder + "Company.ini"));
            Assert.False(objPastel.ValidateINIFile(mstrFolder + "Other.ini"));
        }

        [Fact]
        public void AQueryAgainstACompanysDataGivesItsRows()
        {
            DataTable dtRows = new DataTable();
            DataTable dtNone = new DataTable();
            // The argument is the company's data folder; its last part, Demo, is the database the
            // server built above.
            clsPastelBLL objPastel = new clsPastelBLL(mstrFolder + "Demo");

            Assert.True(objPastel.GetDynamicSQL(ref dtRows, "SELECT strCode, strSurname FROM Employee ORDER BY strCode"));
            Assert.Equal(new[] { "E001 Smith", "E002 Jones" }, dtRows.Rows.Cast<DataRow>().Select(r => r["strCode"] + " " + r["strSurname"]));
            // A query that selects no rows returns false rather than true with an empty table.
            Assert.False(objPastel.GetDynamicSQL(ref dtNone, "SELECT strCode FROM Employee WHERE strSurname = 'Brown'"));
        }
    }
}
