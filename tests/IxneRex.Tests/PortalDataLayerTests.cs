/*
 * Runs the portal DAL classes against the shared portal database, in a collection whose fixture
 * starts that database once. The theory finds each DAL class and its typed DataTable by name, by
 * reflection on clsConnection's assembly. It fills every column except the first with Value from
 * StandIn.RowValues, then drives InsertRow, SelectRow, UpdateRow and DeleteRow through Method,
 * which picks the overload by name and parameter count. The facts call the typed DAL methods
 * directly to check that lookups by email with status or token, by pay key, and by company or
 * employee key return only the matching rows. Each test removes the rows it added at the end.
 */
using System;
using System.Data;
using System.Linq;
using System.Reflection;
using IxneRex.Datasets.Standard;
using Xunit;
using static StandIn.RowValues;

namespace IxneRex.Tests
{
    /// <summary>
    /// The portal data layer's DAL classes on the portal database of the stand-in.
    /// </summary>
    [Collection("stand-in")]
    public class PortalDataLayerTests
    {
        /// <summary>
        /// A new row inserted through InsertRow, read back through SelectRow, changed through
        /// UpdateRow, read again and deleted through DeleteRow; the class and its typed DataSet
        /// IxneRex.Datasets.Standard.dstPortal&lt;X&gt; are found by their names.
        /// </summary>
        [Theory]
        [InlineData("Department")]
        [InlineData("Location")]
        [InlineData("PayAEO")]
        [InlineData("PayAdditionDeduction")]
        [InlineData("PayPensionFund")]
        [InlineData("PaySick")]
        [InlineData("Report")]
        [InlineData("UserSession")]
        [InlineData("UserToCompany")]
        [InlineData("UserToEmployee")]
        public void Row_is_inserted_read_changed_and_deleted(string vstrEntity)
        {
            // Passing true to GetType makes a wrong name fail the test at once, instead of
            // returning null.
            object objDAL = Activator.CreateInstance(typeof(clsConnection).Assembly.GetType("IxneRex.clsDALPortal" + vstrEntity, true));
            // The "+" in the name marks the DataTable as a type nested in the typed DataSet class.
            Type typTable = typeof(clsConnection).Assembly.GetType("IxneRex.Datasets.Standard.dstPortal" + vstrEntity + "+tblPortal" + vstrEntity + "DataTable", true);
            DataTable dtNew = (DataTable)Activator.CreateInstance(typTable);
            DataRow drNew = dtNew.NewRow();
            // The first column is skipped: the new key comes back from InsertRow through its ref
            // argument.
            DataColumn[] cols = dtNew.Columns.Cast<DataColumn>().Skip(1).ToArray();
            foreach (DataColumn col in cols)
            {
                // Each column gets Value's first sample for it; the update further down uses the
                // second sample for the last column.
                drNew[col] = Value(col, 1);
            }

            // Invoke writes the ref result back into this array, so args[1] holds the new key
            // afterwards; 0L boxes as a long to fit a ref long parameter.
            object[] args = { drNew, 0L };
            Assert.True((bool)Method(objDAL, "InsertRow", 2).Invoke(objDAL, args));
            long lngWPK = (long)args[1];
            Assert.True(lngWPK > 0);
            DataTable dtRead = Read(objDAL, typTable, lngWPK);
            // The table read back is a different instance, so its columns are matched by name and
            // compared in the same order.
            Assert.Equal(cols.Select(c => drNew[c]), cols.Select(c => dtRead.Rows[0][c.ColumnName]));

            DataColumn colChange = cols.Last();
            dtRead.Rows[0][colChange.ColumnName] = Value(colChange, 2);
            // The row passed in is the one read back, so it carries the key that UpdateRow needs.
            Assert.True((bool)Method(objDAL, "UpdateRow", 1).Invoke(objDAL, new object[] { dtRead.Rows[0] }));
            Assert.Equal(Value(colChange, 2), Read(objDAL, typTable, lngWPK).Rows[0][colChange.ColumnName]);

            Assert.True((bool)Method(objDAL, "DeleteRow", 1).Invoke(objDAL, new object[] { lngWPK }));
            // After the delete, SelectRow returns false when filling a new empty table.
            Assert.False((bool)Method(objDAL, "SelectRow", 2).Invoke(objDAL, new object[] { lngWPK, Activator.CreateInstance(typTable) }));
        }

        [Fact]
        public void A_session_is_found_by_email_address_with_its_status_or_its_refresh_token_and_not_with_another()
        {
            clsDALPortalUserSession objDAL = new clsDALPortalUserSession();
            // The row is created from a throwaway table and never added to it; InsertRow works
            // from its field values.
            dstPortalUserSession.tblPortalUserSessionRow drSession = new dstPortalUserSession.tblPortalUserSessionDataTable().NewtblPortalUserSessionRow();
            drSession.strEmailAddress = "session@example.com";
            drSession.lngenmStatus = 1;
            drSession.strSessionToken = "S1";
            drSession.strRefreshToken = "R1";
            long lngWPK = 0;
            Assert.True(objDAL.InsertRow(drSession, ref lngWPK));

            var dtSession = new dstPortalUserSession.tblPortalUserSessionDataTable();
            // The match needs both the email address and status 1.
            Assert.True(objDAL.SelectRowByEmailAddressAndStatus("session@example.com", 1, ref dtSession));
            Assert.Equal(lngWPK, dtSession[0].lngWPKPortalUserSession);
            dtSession = new dstPortalUserSession.tblPortalUserSessionDataTable();
            Assert.True(objDAL.SelectRowByEmailAddressAndRefreshToken("session@example.com", "R1", ref dtSession));
            Assert.Equal("S1", dtSession[0].strSessionToken);

            dtSession = new dstPortalUserSession.tblPortalUserSessionDataTable();
            // The wrong status, and then the wrong refresh token, each find nothing; the same
            // table is reused because nothing is expected in it.
            Assert.False(objDAL.SelectRowByEmailAddressAndStatus("session@example.com", 2, ref dtSession));
            Assert.False(objDAL.SelectRowByEmailAddressAndRefreshToken("session@example.com", "R2", ref dtSession));
            // Cleanup only; the result is not checked.
            objDAL.DeleteRow(lngWPK);
        }

        [Fact]
        public void A_pays_rows_are_read_and_deleted_by_the_pay_key_leaving_other_pays_rows()
        {
            clsDALPortalPaySick objDAL = new clsDALPortalPaySick();
            long lngWPK = 0;
            // Two rows share pay 501, so the select has to return both, and pay 502 shows what the
            // delete must leave alone.
            foreach (int intPay in new[] { 501, 501, 502 })
            {
                dstPortalPaySick.tblPortalPaySickRow drSick = new dstPortalPaySick.tblPortalPaySickDataTable().NewtblPortalPaySickRow();
                drSick.lngFKPay = intPay;
                // The returned key is overwritten on each pass; the rows are found and removed by
                // pay key instead.
                Assert.True(objDAL.InsertRow(drSick, ref lngWPK));
            }

            var dtSick = new dstPortalPaySick.tblPortalPaySickDataTable();
            Assert.True(objDAL.SelectByFKPay(501, ref dtSick));
            Assert.Equal(2, dtSick.Count);
            Assert.True(objDAL.DeleteByFKPay(501));
            dtSick = new dstPortalPaySick.tblPortalPaySickDataTable();
            // SelectByFKPay returns false when no row has the key, after DeleteByFKPay removed
            // both rows for 501.
            Assert.False(objDAL.SelectByFKPay(501, ref dtSick));
            Assert.True(objDAL.SelectByFKPay(502, ref dtSick));
            objDAL.DeleteByFKPay(502);
        }

        [Fact]
        public void Reports_selected_by_company_or_by_employee_are_theirs_and_not_another_ones()
        {
            clsDALPortalReport objDAL = new clsDALPortalReport();
            long lngWPK = 0;
            // The second report swaps the keys, so 701 appears once as a company and once as an
            // employee; each select must return only the row where 701 is in the field it
            // searches.
            foreach (int[] aintKeys in new[] { new[] { 701, 702 }, new[] { 702, 701 } })
            {
                dstPortalReport.tblPortalReportRow drReport = new dstPortalReport.tblPortalReportDataTable().NewtblPortalReportRow();
                drReport.lngWFKPortalCompany = aintKeys[0];
                drReport.lngWFKPortalEmployee = aintKeys[1];
                Assert.True(objDAL.InsertRow(drReport, ref lngWPK));
            }

            var dtReport = new dstPortalReport.tblPortalReportDataTable();
            Assert.True(objDAL.SelectByFKCompany(701, ref dtReport));
            // Because a lambda is passed, this is LINQ's Select over the typed rows, not
            // DataTable.Select with a filter expression.
            Assert.Equal(new long[] { 701 }, dtReport.Select(r => r.lngWFKPortalCompany));
            dtReport = new dstPortalReport.tblPortalReportDataTable();
            Assert.True(objDAL.SelectByFKEmployee(701, ref dtReport));
            Assert.Equal(new long[] { 701 }, dtReport.Select(r => r.lngWFKPortalEmployee));
            // Each row has a different company key, so deleting by both keys removes both rows.
            objDAL.DeleteByFKCompany(701);
            objDAL.DeleteByFKCompany(702);
        }

        /// <summary>
        /// Fills a new instance of the given table type through SelectRow, asserts that the row was
        /// found, and returns the table taken from the ref slot.
        /// </summary>
        private static DataTable Read(object vobjDAL, Type vtypTable, long vlngWPK)
        {
            object[] args = { vlngWPK, Activator.CreateInstance(vtypTable) };
            Assert.True((bool)Method(vobjDAL, "SelectRow", 2).Invoke(vobjDAL, args));
            return (DataTable)args[1];
        }

        /// <summary>
        /// Takes the first public method with this name and number of parameters, which tells apart
        /// overloads that share a name.
        /// </summary>
        private static MethodInfo Method(object vobjDAL, string vstrName, int vintArguments)
        {
            return vobjDAL.GetType().GetMethods().First(m => m.Name == vstrName && m.GetParameters().Length == vintArguments);
        }
    }
}
