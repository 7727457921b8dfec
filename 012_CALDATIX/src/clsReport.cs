/*
 * Wraps the clsDALReport data layer for report rows, adding a validation step before inserts and
 * updates and an insert-or-update choice on save. Each method builds its own clsDALReport (and
 * clsReportValidate where it validates), calls it once and returns the data layer's Boolean, with
 * results coming back through ref parameters. The class holds no fields, so calls share no state
 * and can come in any order. Exceptions from the data layer are caught only to be rethrown, so
 * callers must handle both a false return and a thrown error. Overloads that take a SqlConnection
 * and SqlTransaction pass them straight through and leave commit and rollback to the caller.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;
using System.Collections.Generic;

// ReSharper disable once CheckNamespace

namespace CALDATIX
{
    /// <summary>
    /// Every method creates its data-layer object locally, so one instance can be reused or a new
    /// one made per call with the same effect.
    /// </summary>
    public class clsReport : Object
    {
        /// <summary>
        /// Looks up a report by name into rdtReport and copies the first row's lngPKReport into
        /// rlngPKReport; when the lookup returns false, rlngPKReport keeps whatever value the
        /// caller passed in.
        /// </summary>
        public Boolean GetPKFromReportName(ref dstReport.tblReportDataTable rdtReport, String vstrReportName, ref Int32 rlngPKReport)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.SelectPKFromReportName(ref rdtReport, vstrReportName);
                if (blnRetVal)
                {
                    // Reading Rows[0] relies on the data layer having put at least one row in the
                    // table whenever it returns true; an empty table makes the indexer throw, and
                    // the catch blocks rethrow that. If several rows match the name, only the
                    // first one's key is used.
                    dstReport.tblReportRow drReport = (dstReport.tblReportRow)rdtReport.Rows[0];
                    rlngPKReport = drReport.lngPKReport;
                }
            }
            catch (SqlException)
            {
                blnRetVal = false;
                throw;
            }
            catch (Exception)
            {
                blnRetVal = false;
                throw;
            }
            return blnRetVal;
        }//Close GetPKfromReportName method

        /// <summary>
        /// Maps a report primary key to its report number by going through GetReportRow with a
        /// fresh table, so the fetched row never reaches the caller. Returns false and leaves
        /// rlngReportNumber unchanged when GetReportRow returns false.
        /// </summary>
        public bool GetReportNumberFromReportPK(int vlngPKReport, ref int rlngReportNumber)
        {
            bool blnRetVal = true;
            // A second clsReport is created only to call GetReportRow; since the class keeps no
            // state, this gives the same result as calling it on the current instance.
            clsReport objReport = new clsReport();
            dstReport.tblReportDataTable rdtReport = new dstReport.tblReportDataTable();
            try
            {

                if (objReport.GetReportRow(vlngPKReport, ref rdtReport))
                {
                    // As in GetPKFromReportName, a true result is taken to mean that Rows[0]
                    // exists.
                    dstReport.tblReportRow drReport = (dstReport.tblReportRow)rdtReport.Rows[0];
                    rlngReportNumber = drReport.lngReportNumber;
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch(Exception exc)
            {
                throw exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Passes the number straight to the data layer's lookup, which fills rdtReport; its
        /// Boolean is returned unchanged.
        /// </summary>
        public bool GetReportByReportNumber(int vlngReportNumber, ref dstReport.tblReportDataTable rdtReport)
        {
            Boolean blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.SelectReportWherelngReportNumberEquals(vlngReportNumber, ref rdtReport);
            }
            catch (Exception Exc)
            {
                throw Exc;
            }
            return blnRetVal;
        }

        /// <summary>
        /// Fetches a single row by primary key into rdtReport; GetReportNumberFromReportPK uses
        /// this method's true or false to decide whether Rows[0] can be read.
        /// </summary>
        public bool GetReportRow(int vintPK, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.SelectRow(vintPK, ref rdtReport);
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close GetReportRow Method

        /// <summary>
        /// Loads into rdtReport whatever rows the data layer's SelectRows returns.
        /// </summary>
        public bool GetReportRows(ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.SelectRows(ref rdtReport);
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close GetReportRows

        /// <summary>
        /// Deletes one row by key and returns the data layer's result; this layer does no
        /// validation and no handling of dependent rows.
        /// </summary>
        public bool DeleteReportRow(int vintPK)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close DeleteReportRow Method

        /// <summary>
        /// Calls the data layer's DeleteRows with no filter argument, so any limit on which rows go
        /// is decided there.
        /// </summary>
        public bool DeleteReportRows()
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close DeleteReportRows

        /// <summary>
        /// Validates first and inserts only if clsReportValidate accepts the row. A rejected row
        /// returns false without touching the database, and rlsBLLMessage goes to the validator by
        /// ref so any messages it adds reach the caller. On insert, rintPKRowJustInserted goes to
        /// the data layer to receive the new key.
        /// </summary>
        public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();
            clsReportValidate objValidate = new clsReportValidate();

            try
            {
                if (objValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnRetVal = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close InsertReport Method

        /// <summary>
        /// Same validate-then-insert flow, but the insert runs on the caller's open connection and
        /// transaction, so it commits or rolls back with the caller's other work in that
        /// transaction.
        /// </summary>
        public bool InsertRow(dstReport.tblReportRow vdrReport, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();
            clsReportValidate objValidate = new clsReportValidate();

            try
            {
                if (objValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnRetVal = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close InsertReport Method

        /// <summary>
        /// Validate-then-update: an invalid row returns false and is never written; otherwise the
        /// data layer's UpdateRow result is returned.
        /// </summary>
        public bool UpdateRow(dstReport.tblReportRow vdrReport, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();
            clsReportValidate objValidate = new clsReportValidate();

            try
            {
                if (objValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnRetVal = objDALReport.UpdateRow(vdrReport);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close UpdateReport Method

        /// <summary>
        /// Transactional form of UpdateRow; the caller supplies the connection and transaction and
        /// is responsible for ending the transaction.
        /// </summary>
        public bool UpdateRow(dstReport.tblReportRow vdrReport,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();
            clsReportValidate objValidate = new clsReportValidate();

            try
            {
                if (objValidate.ValidateReport(vdrReport, ref rlsBLLMessage))
                {
                    blnRetVal = objDALReport.UpdateRow(vdrReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close UpdateReport Method

        /// <summary>
        /// Chooses update or insert from the row's key and goes straight to the data layer, without
        /// running clsReportValidate as InsertRow and UpdateRow do.
        /// </summary>
        public bool SaveRow(dstReport.tblReportRow vdrReport,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                // A positive key means the row already exists: an lngPKReport of 42 updates row
                // 42, while 0 or -1 takes the insert branch.
                if (vdrReport.lngPKReport > 0)
                {
                    blnRetVal = objDALReport.UpdateRow(vdrReport);
                }
                else
                {
                    // Only this branch passes rintPKRowJustInserted on, so after an update the
                    // caller's value stays as it was.
                    blnRetVal = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        } //Close SaveReport

        /// <summary>
        /// Same key-based choice as the other SaveRow, with both branches running on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstReport.tblReportRow vdrReport,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                if (vdrReport.lngPKReport > 0)
                {
                    blnRetVal = objDALReport.UpdateRow(vdrReport, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = objDALReport.InsertRow(vdrReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        } //Close SaveReport

        /// <summary>
        /// Fills rdtReport with the rows the data layer selects for the given foreign-key value.
        /// </summary>
        public bool GetRowsByFKReportMessage(int vintFK, ref dstReport.tblReportDataTable rdtReport)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.SelectByFKReportMessage(vintFK, ref rdtReport);
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close GetRowsByFKReportMessage Method

        /// <summary>
        /// Deletes by the same foreign key that GetRowsByFKReportMessage selects on; the data layer
        /// decides what is returned when no rows match.
        /// </summary>
        public bool DeleteRowsByFKReportMessage(int vintFK)
        {
            bool blnRetVal = true;
            clsDALReport objDALReport = new clsDALReport();

            try
            {
                blnRetVal = objDALReport.DeleteByFKReportMessage(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnRetVal = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }//Close DeleteRowsByFKReportMessage Method

    }//Close clsReport
}//Close Namespace
