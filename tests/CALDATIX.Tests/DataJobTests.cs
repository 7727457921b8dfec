/*
 * Runs each data-layer business class through a full round trip: insert a typed dataset row, read
 * it back by key, change and update it, read it again by a foreign key, then delete it and check
 * that the reads fail. The classes are called the way a program calls them and find their database
 * connection themselves. Only the transaction test asks clsConnection for the connection string,
 * because it must open and own the connection. Every write passes the shared mlsMessages list by
 * ref, and a message already in that list makes the write return false. Each test uses its own
 * foreign-key values (11, 21, 31, 41, 51, 61 and up), because the single-row assertions fail if
 * another test's rows share a key.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using BELNETIX;
using DraleRix.Payroll.Enums;
using Xunit;

namespace CALDATIX.Tests
{
    /// <summary>
    /// The jobs of the first business classes on the data layer, run against the stand-in the way
    /// a program runs them: through the CALDATIX classes, which reach the database only through
    /// BELNETIX and datafiles\payroll.ini.
    /// </summary>
    [Collection("stand-in")]
    public class DataJobTests
    {
        /// <summary>
        /// xUnit creates a new instance of the class for every test, so each test starts with an
        /// empty list. Writes take it by ref and may add messages to it, and a message already in
        /// it stops a write.
        /// </summary>
        private List<clsBLLMessage> mlsMessages = new List<clsBLLMessage>();

        [Fact]
        public void Customer_is_inserted_read_changed_and_deleted()
        {
            // The key the database gives the new row comes back through the ref intPK. Every later
            // read and delete in the test uses that key.
            clsCustomer objCustomer = new clsCustomer();
            dstCustomer.tblCustomerRow drCustomer = new dstCustomer.tblCustomerDataTable().NewtblCustomerRow();
            drCustomer.lngFKCompany = 11;
            drCustomer.strCustomerCode = "ACME";
            drCustomer.strCustomerName = "Acme Ltd";
            int intPK = 0;
            Assert.True(objCustomer.InsertRow(drCustomer, ref intPK, ref mlsMessages));

            dstCustomer.tblCustomerDataTable dtCustomer = new dstCustomer.tblCustomerDataTable();
            Assert.True(objCustomer.GetCustomerRow(intPK, ref dtCustomer));
            // Comparing two object arrays checks element by element, so one assertion covers the
            // foreign key, code and name together.
            Assert.Equal(new object[] { 11, "ACME", "Acme Ltd" }, new object[] { dtCustomer[0].lngFKCompany, dtCustomer[0].strCustomerCode, dtCustomer[0].strCustomerName });

            dtCustomer[0].strCustomerName = "Acme Holdings Ltd";
            Assert.True(objCustomer.UpdateRow(dtCustomer[0], ref mlsMessages));
            dstCustomer.tblCustomerDataTable dtByCompany = new dstCustomer.tblCustomerDataTable();
            Assert.True(objCustomer.GetRowsByFKCompany(11, ref dtByCompany));
            // Assert.Single fails if company 11 holds any other customer, so no other test may
            // store customers under that company key.
            Assert.Equal("Acme Holdings Ltd", Assert.Single(dtByCompany).strCustomerName);

            Assert.True(objCustomer.DeleteCustomerRow(intPK));
            dstCustomer.tblCustomerDataTable dtGone = new dstCustomer.tblCustomerDataTable();
            // GetCustomerRow returns false when no row matches the key. The delete has to have
            // removed the row, not just cleared it.
            Assert.False(objCustomer.GetCustomerRow(intPK, ref dtGone));
            // A second delete of the same key returns false, so DeleteCustomerRow reports whether
            // a row was actually removed.
            Assert.False(objCustomer.DeleteCustomerRow(intPK));
        }

        [Fact]
        public void Shared_parental_leave_is_inserted_read_changed_and_deleted()
        {
            clsEmployeeSharedPL objSharedPL = new clsEmployeeSharedPL();
            dstEmployeeSharedPL.tblEmployeeSharedPLRow drSharedPL = new dstEmployeeSharedPL.tblEmployeeSharedPLDataTable().NewtblEmployeeSharedPLRow();
            drSharedPL.lngFKEmployee = 21;
            drSharedPL.lngFKPartnerDetails = 3;
            // The start and stop dates are read back below, and the stop date is moved from 1 July
            // to 30 September by the update.
            drSharedPL.dtmLeaveStartDate = new DateTime(2016, 4, 11);
            drSharedPL.dtmLeaveStopDate = new DateTime(2016, 7, 1);
            int intPK = 0;
            Assert.True(objSharedPL.InsertRow(drSharedPL, ref intPK, ref mlsMessages));

            dstEmployeeSharedPL.tblEmployeeSharedPLDataTable dtSharedPL = new dstEmployeeSharedPL.tblEmployeeSharedPLDataTable();
            Assert.True(objSharedPL.GetEmployeeSharedPLRow(intPK, ref dtSharedPL));
            Assert.Equal(new DateTime(2016, 4, 11), dtSharedPL[0].dtmLeaveStartDate);
            Assert.Equal(3, dtSharedPL[0].lngFKPartnerDetails);

            dtSharedPL[0].dtmLeaveStopDate = new DateTime(2016, 9, 30);
            Assert.True(objSharedPL.UpdateRow(dtSharedPL[0], ref mlsMessages));
            dstEmployeeSharedPL.tblEmployeeSharedPLDataTable dtByEmployee = new dstEmployeeSharedPL.tblEmployeeSharedPLDataTable();
            Assert.True(objSharedPL.GetRowsByFKEmployee(21, ref dtByEmployee));
            Assert.Equal(new DateTime(2016, 9, 30), Assert.Single(dtByEmployee).dtmLeaveStopDate);

            // This removes every leave row of employee 21, not just the one inserted, and the read
            // by its own key then finds nothing.
            Assert.True(objSharedPL.DeleteRowsByFKEmployee(21));
            dstEmployeeSharedPL.tblEmployeeSharedPLDataTable dtGone = new dstEmployeeSharedPL.tblEmployeeSharedPLDataTable();
            Assert.False(objSharedPL.GetEmployeeSharedPLRow(intPK, ref dtGone));
        }

        [Fact]
        public void Invoice_detail_is_inserted_read_changed_and_deleted()
        {
            clsInvoiceDetail objInvoiceDetail = new clsInvoiceDetail();
            dstInvoiceDetail.tblInvoiceDetailRow drDetail = new dstInvoiceDetail.tblInvoiceDetailDataTable().NewtblInvoiceDetailRow();
            drDetail.lngFKInvoice = 31;
            drDetail.lngFKEmployee = 4;
            drDetail.strDescription = "Basic pay, week 5";
            drDetail.dblAmount = 412.5;
            drDetail.lngPayPeriod = 5;
            int intPK = 0;
            Assert.True(objInvoiceDetail.InsertRow(drDetail, ref intPK, ref mlsMessages));

            dstInvoiceDetail.tblInvoiceDetailDataTable dtDetail = new dstInvoiceDetail.tblInvoiceDetailDataTable();
            Assert.True(objInvoiceDetail.GetInvoiceDetailRow(intPK, ref dtDetail));
            Assert.Equal("Basic pay, week 5", dtDetail[0].strDescription);
            Assert.Equal(412.5, dtDetail[0].dblAmount);

            dtDetail[0].dblAmount = 437.25;
            Assert.True(objInvoiceDetail.UpdateRow(dtDetail[0], ref mlsMessages));
            dstInvoiceDetail.tblInvoiceDetailDataTable dtByInvoice = new dstInvoiceDetail.tblInvoiceDetailDataTable();
            Assert.True(objInvoiceDetail.GetRowsByFKInvoice(31, ref dtByInvoice));
            Assert.Equal(437.25, Assert.Single(dtByInvoice).dblAmount);

            // The row is deleted by its own key, but the check reads by invoice 31. Invoice 31 had
            // only this detail, so GetRowsByFKInvoice returns false on an empty result.
            Assert.True(objInvoiceDetail.DeleteInvoiceDetailRow(intPK));
            dstInvoiceDetail.tblInvoiceDetailDataTable dtGone = new dstInvoiceDetail.tblInvoiceDetailDataTable();
            Assert.False(objInvoiceDetail.GetRowsByFKInvoice(31, ref dtGone));
        }

        [Fact]
        public void Earlier_year_update_is_inserted_read_changed_and_deleted()
        {
            clsEYU objEYU = new clsEYU();
            dstEYU.tblEYURow drEYU = new dstEYU.tblEYUDataTable().NewtblEYURow();
            drEYU.lngFKEmployee = 41;
            drEYU.lngFKLUTaxYear = 2;
            // dblShPP is stored as 0 first, so the update below is the only thing that can make it
            // read 279.16.
            drEYU.dblSPP = 139.58;
            drEYU.dblShPP = 0;
            int intPK = 0;
            Assert.True(objEYU.InsertRow(drEYU, ref intPK, ref mlsMessages));

            dstEYU.tblEYUDataTable dtEYU = new dstEYU.tblEYUDataTable();
            Assert.True(objEYU.GetEYURow(intPK, ref dtEYU));
            Assert.Equal(139.58, dtEYU[0].dblSPP);

            dtEYU[0].dblShPP = 279.16;
            Assert.True(objEYU.UpdateRow(dtEYU[0], ref mlsMessages));
            dstEYU.tblEYUDataTable dtByEmployee = new dstEYU.tblEYUDataTable();
            Assert.True(objEYU.GetRowsByFKEmployee(41, ref dtByEmployee));
            Assert.Equal(279.16, Assert.Single(dtByEmployee).dblShPP);

            Assert.True(objEYU.DeleteEYURow(intPK));
            dstEYU.tblEYUDataTable dtGone = new dstEYU.tblEYUDataTable();
            Assert.False(objEYU.GetRowsByFKEmployee(41, ref dtGone));
        }

        [Fact]
        public void Printer_report_is_inserted_read_changed_and_deleted()
        {
            clsPrinterReport objPrinterReport = new clsPrinterReport();
            dstPrinterReport.tblPrinterReportRow drPrinterReport = new dstPrinterReport.tblPrinterReportDataTable().NewtblPrinterReportRow();
            drPrinterReport.lngFKPrinter = 51;
            drPrinterReport.lngFKReport = 9;
            drPrinterReport.lngMarginOffsetLeft = 120;
            // A negative offset is stored and read back unchanged, so the margin columns accept
            // values below zero.
            drPrinterReport.lngMarginOffsetTop = -60;
            int intPK = 0;
            Assert.True(objPrinterReport.InsertRow(drPrinterReport, ref intPK, ref mlsMessages));

            dstPrinterReport.tblPrinterReportDataTable dtPrinterReport = new dstPrinterReport.tblPrinterReportDataTable();
            Assert.True(objPrinterReport.GetPrinterReportRow(intPK, ref dtPrinterReport));
            Assert.Equal(-60, dtPrinterReport[0].lngMarginOffsetTop);

            dtPrinterReport[0].lngMarginOffsetLeft = 0;
            Assert.True(objPrinterReport.UpdateRow(dtPrinterReport[0], ref mlsMessages));
            dstPrinterReport.tblPrinterReportDataTable dtByReport = new dstPrinterReport.tblPrinterReportDataTable();
            // The read is by report 9 and the delete below is by printer 51, and both reach the
            // same row through its two foreign keys.
            Assert.True(objPrinterReport.GetRowsByFKReport(9, ref dtByReport));
            Assert.Equal(0, Assert.Single(dtByReport).lngMarginOffsetLeft);

            Assert.True(objPrinterReport.DeleteRowsByFKPrinter(51));
            dstPrinterReport.tblPrinterReportDataTable dtGone = new dstPrinterReport.tblPrinterReportDataTable();
            Assert.False(objPrinterReport.GetPrinterReportRow(intPK, ref dtGone));
        }

        [Fact]
        public void Selection_keys_are_populated_read_changed_replaced_and_deleted()
        {
            clsSelectionKey objSelectionKey = new clsSelectionKey();
            // The operation is stored as its integer value, which the check on lngenmOperation
            // below compares against 1.
            SelectionOperation enmOperation = (SelectionOperation)1;
            // The assertion below needs exactly the keys 12 and 34 from "12, 34,". The blank after
            // the comma must be ignored and the empty entry after the trailing comma skipped.
            Assert.True(objSelectionKey.PopulateSelectionKey("12, 34,", 61, enmOperation, ref mlsMessages));

            dstSelectionKey.tblSelectionKeyDataTable dtKeys = new dstSelectionKey.tblSelectionKeyDataTable();
            Assert.True(objSelectionKey.GetRowsByFKUser(61, ref dtKeys));
            // The keys are sorted before comparing because the order in which the rows come back
            // is not asserted.
            Assert.Equal(new[] { 12, 34 }, dtKeys.Select(r => r.lngID).OrderBy(i => i));
            Assert.All(dtKeys, r => Assert.Equal(1, r.lngenmOperation));

            dstSelectionKey.tblSelectionKeyRow drKey = dtKeys.First(r => r.lngID == 34);
            // Only lngID changes. UpdateRow finds the row by its lngPKSelectionKey, which the read
            // below uses to confirm that 34 became 35.
            drKey.lngID = 35;
            Assert.True(objSelectionKey.UpdateRow(drKey, ref mlsMessages));
            dstSelectionKey.tblSelectionKeyDataTable dtKey = new dstSelectionKey.tblSelectionKeyDataTable();
            Assert.True(objSelectionKey.GetSelectionKeyRow(drKey.lngPKSelectionKey, ref dtKey));
            Assert.Equal(35, dtKey[0].lngID);

            // A new list replaces the user's keys for that operation.
            Assert.True(objSelectionKey.PopulateSelectionKey("56", 61, enmOperation, ref mlsMessages));
            dstSelectionKey.tblSelectionKeyDataTable dtReplaced = new dstSelectionKey.tblSelectionKeyDataTable();
            Assert.True(objSelectionKey.GetRowsByFKUser(61, ref dtReplaced));
            // Only key 56 is left, so the earlier rows 12 and 35 of user 61 were removed for this
            // operation before the new list was stored.
            Assert.Equal(56, Assert.Single(dtReplaced).lngID);

            Assert.True(objSelectionKey.DeleteRowsByFKUserAndOperation(61, enmOperation));
            dstSelectionKey.tblSelectionKeyDataTable dtGone = new dstSelectionKey.tblSelectionKeyDataTable();
            // After the delete, user 61 has no keys at all, so the read by user returns false.
            Assert.False(objSelectionKey.GetRowsByFKUser(61, ref dtGone));
        }

        [Fact]
        public void A_message_already_in_the_list_refuses_the_write_and_nothing_is_stored()
        {
            clsInvoiceDetail objInvoiceDetail = new clsInvoiceDetail();
            dstInvoiceDetail.tblInvoiceDetailRow drDetail = new dstInvoiceDetail.tblInvoiceDetailDataTable().NewtblInvoiceDetailRow();
            drDetail.lngFKInvoice = 71;
            drDetail.dblAmount = 10;
            // A critical message is put in the list before the call, and InsertRow has to see it
            // and refuse.
            mlsMessages.Add(new clsBLLMessage("Provider must be supplied", clsEnum.enmMessageType.Critical));
            // The key starts at -5 so the test can show that a refused insert leaves the ref key
            // untouched.
            int intPK = -5;

            Assert.False(objInvoiceDetail.InsertRow(drDetail, ref intPK, ref mlsMessages));
            Assert.Equal(-5, intPK);
            dstInvoiceDetail.tblInvoiceDetailDataTable dtByInvoice = new dstInvoiceDetail.tblInvoiceDetailDataTable();
            // No row exists for invoice 71, so the refusal happens before anything is written.
            Assert.False(objInvoiceDetail.GetRowsByFKInvoice(71, ref dtByInvoice));
        }

        [Fact]
        public void SaveRow_inserts_a_new_row_and_updates_a_stored_one()
        {
            clsEYU objEYU = new clsEYU();
            dstEYU.tblEYUDataTable dtNew = new dstEYU.tblEYUDataTable();
            dstEYU.tblEYURow drEYU = dtNew.NewtblEYURow();
            drEYU.lngFKEmployee = 81;
            drEYU.dblSPP = 50;
            int intPK = 0;
            // The row comes from NewtblEYURow and has never been stored, so SaveRow inserts it and
            // returns the new key through the ref.
            Assert.True(objEYU.SaveRow(drEYU, ref intPK, ref mlsMessages));
            Assert.True(intPK > 0);

            dstEYU.tblEYUDataTable dtEYU = new dstEYU.tblEYUDataTable();
            objEYU.GetEYURow(intPK, ref dtEYU);
            dtEYU[0].dblSPP = 75;
            int intUnchanged = intPK;
            // This row was read from the database, so SaveRow updates it in place instead of
            // adding another row.
            Assert.True(objEYU.SaveRow(dtEYU[0], ref intUnchanged, ref mlsMessages));

            dstEYU.tblEYUDataTable dtByEmployee = new dstEYU.tblEYUDataTable();
            objEYU.GetRowsByFKEmployee(81, ref dtByEmployee);
            // Assert.Single shows the second save added no row, and 75 shows it changed the stored
            // one.
            Assert.Equal(75, Assert.Single(dtByEmployee).dblSPP);
        }

        [Fact]
        public void Null_columns_are_stored_as_their_defaults()
        {
            clsEmployeeSharedPL objSharedPL = new clsEmployeeSharedPL();
            dstEmployeeSharedPL.tblEmployeeSharedPLRow drSharedPL = new dstEmployeeSharedPL.tblEmployeeSharedPLDataTable().NewtblEmployeeSharedPLRow();
            drSharedPL.lngFKEmployee = 91;
            int intPK = 0;
            // Only lngFKEmployee is set, so every other column goes to the insert as null.
            Assert.True(objSharedPL.InsertRow(drSharedPL, ref intPK, ref mlsMessages));

            dstEmployeeSharedPL.tblEmployeeSharedPLDataTable dtSharedPL = new dstEmployeeSharedPL.tblEmployeeSharedPLDataTable();
            Assert.True(objSharedPL.GetEmployeeSharedPLRow(intPK, ref dtSharedPL));
            // A null date column reads back as 1 January 1900 and a null integer column as 0.
            Assert.Equal(new DateTime(1900, 1, 1), dtSharedPL[0].dtmLeaveStopDate);
            Assert.Equal(0, dtSharedPL[0].lngFKRTILog);
        }

        [Fact]
        public void Writes_in_the_callers_transaction_are_undone_by_rollback_and_kept_by_commit()
        {
            clsPrinterReport objPrinterReport = new clsPrinterReport();
            string strConnection = "";
            // The test opens and owns the connection itself, so it can start transactions on it
            // and pass them to the insert.
            Assert.True(new clsConnection().GetConnectionString(ref strConnection));
            SqlConnection cnn = new SqlConnection(strConnection);
            cnn.Open();
            // The first pass rolls back an insert with top offset 1, and the second commits one
            // with top offset 2.
            foreach (bool blnCommit in new[] { false, true })
            {
                SqlTransaction trn = cnn.BeginTransaction();
                dstPrinterReport.tblPrinterReportRow drPrinterReport = new dstPrinterReport.tblPrinterReportDataTable().NewtblPrinterReportRow();
                drPrinterReport.lngFKPrinter = 101;
                drPrinterReport.lngMarginOffsetTop = blnCommit ? 2 : 1;
                int intPK = 0;
                // This InsertRow overload takes the caller's connection and transaction by ref, so
                // the row is written inside trn and shares its fate.
                Assert.True(objPrinterReport.InsertRow(drPrinterReport, ref intPK, ref mlsMessages, ref cnn, ref trn));
                if (blnCommit) trn.Commit(); else trn.Rollback();
            }
            cnn.Close();

            dstPrinterReport.tblPrinterReportDataTable dtByPrinter = new dstPrinterReport.tblPrinterReportDataTable();
            Assert.True(objPrinterReport.GetRowsByFKPrinter(101, ref dtByPrinter));
            // A single row with offset 2 proves the rolled-back insert left nothing, while the
            // committed one stayed.
            Assert.Equal(2, Assert.Single(dtByPrinter).lngMarginOffsetTop);
        }
    }
}
