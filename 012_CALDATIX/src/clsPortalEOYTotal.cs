/*
 * Moves year-end total data from a portal view row into the main year-end total table inside one
 * database transaction, and reads portal view rows through the portal data-access class.
 * SavePortalEOYTotal drives the save. It opens a connection and a transaction, loads the existing
 * target row or builds a new one, and copies fields across with TransferPortalEOYTotalToEOYTotal.
 * It then hands the row, connection and transaction to clsEOYTotal.SaveRow and commits or rolls
 * back on its result. The read methods each build a fresh data-access object and return its
 * result, so no state is shared between calls.
 */
namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    using System;
    using System.Collections.Generic;
    using System.Data.SqlClient;

    public class clsPortalEOYTotal
    {
        /// <summary>
        /// Copies only the company key from the portal row to the target row. The column is checked
        /// with IsNull first because reading a null column through a typed DataSet property throws
        /// StrongTypingException. A null company becomes 0, so the target column always receives a
        /// value. Returns true unless an exception is raised, and any exception is rethrown.
        /// </summary>
        public bool TransferPortalEOYTotalToEOYTotal(ref dstxPortalEOYTotal.vwPortalEOYTotalRow rdrEOYTotalPortal, ref dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {
            bool blnReturn = true;
            try
            {
                if (!rdrEOYTotalPortal.IsNull("lngFKCompany"))
                {
                    rdrEOYTotal.lngFKCompany = rdrEOYTotalPortal.lngFKCompany;
                }
                else
                {
                    rdrEOYTotal.lngFKCompany = 0;
                }
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Returns true only when the row was saved and committed. It returns false, with a
        /// critical message added to rlsBLLMessage, when the stored row already carries a different
        /// portal key, and false when SaveRow reports failure. Database and other errors roll back
        /// any open transaction and are rethrown.
        /// </summary>
        public bool SavePortalEOYTotal(dstxPortalEOYTotal.vwPortalEOYTotalRow vdrPortalEOYTotal, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALEOYTotal objDALEOYTotal = new clsDALEOYTotal();
            clsEOYTotal objEOYTotal = new clsEOYTotal();
            clsConnection objConnection = new clsConnection();
            dstEOYTotal.tblEOYTotalDataTable rdtEOYTotal = new dstEOYTotal.tblEOYTotalDataTable();
            dstEOYTotal.tblEOYTotalRow rdrEOYTotal = null;
            string rstrConnectionString = "";
            SqlTransaction rtrn = null;
            SqlConnection rcnn = null;
            int rintPKRowJustInserted = 0;
            bool blnNewRow = false;
            try
            {
                objConnection.GetConnectionString(ref rstrConnectionString);
                // Only the success path reaches Close; on the exception path the connection is
                // disposed in the finally block.
                rcnn = new SqlConnection(rstrConnectionString);
                SqlCommand command = rcnn.CreateCommand();
                rcnn.Open();
                // The transaction is begun before any write, so SaveRow, which receives rcnn and
                // rtrn, writes within it, and a single Commit or Rollback here decides the
                // outcome.
                rtrn = rcnn.BeginTransaction();
                command.Transaction = rtrn;
                // A positive lngPKEOYTotal means the portal row points at an existing year-end
                // total, which is loaded and updated. Zero or a negative key builds a new row. For
                // example, key 15 loads row 15, and key 0 takes the new-row branch.
                if (vdrPortalEOYTotal.lngPKEOYTotal > 0)
                {
                    objEOYTotal.GetEOYTotalRow(vdrPortalEOYTotal.lngPKEOYTotal, ref rdtEOYTotal);
                    // The first row of the loaded table is used. If no row exists for the key,
                    // Rows[0] throws, and the general catch rolls the transaction back and
                    // rethrows.
                    rdrEOYTotal = (dstEOYTotal.tblEOYTotalRow) rdtEOYTotal.Rows[0];
                    // Rejects the save when the stored row already holds a positive portal key
                    // that differs from the incoming one. Stored 5 with incoming 7 is rejected,
                    // while stored 0 with incoming 7 passes because the stored key is not
                    // positive.
                    if ((rdrEOYTotal.lngWPKEOYTotal != vdrPortalEOYTotal.lngWPKEOYTotal) && (rdrEOYTotal.lngWPKEOYTotal > 0))
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Error: The Portal EOYTotal Keys do not match. ", clsEnum.enmMessageType.Critical));
                        blnReturn = false;
                    }
                    else
                    {
                        blnReturn = this.TransferPortalEOYTotalToEOYTotal(ref vdrPortalEOYTotal, ref rdrEOYTotal);
                    }
                }
                else
                {
                    blnNewRow = true;
                    // NewRow gives a row with the table's schema and defaults but does not add it
                    // to rdtEOYTotal; the row goes straight to SaveRow.
                    rdrEOYTotal = (dstEOYTotal.tblEOYTotalRow) rdtEOYTotal.NewRow();
                    this.SetDefaultsForNewEOYTotal(ref rdrEOYTotal);
                    blnReturn = this.TransferPortalEOYTotalToEOYTotal(ref vdrPortalEOYTotal, ref rdrEOYTotal);
                }
                if (blnReturn)
                {
                    // SaveRow gets the open connection and transaction by reference, so its write
                    // is part of rtrn. A true result commits and false rolls back, making the save
                    // all or nothing.
                    if (objEOYTotal.SaveRow(rdrEOYTotal, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn))
                    {
                        rtrn.Commit();
                        blnReturn = true;
                    }
                    else
                    {
                        rtrn.Rollback();
                        blnReturn = false;
                    }
                }
                rcnn.Close();
            }
            catch (SqlException)
            {
                // rtrn is still null when the failure came before BeginTransaction, for example
                // while opening the connection, so there is nothing to roll back.
                if (rtrn != null)
                {
                    rtrn.Rollback();
                }
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                if (rtrn != null)
                {
                    rtrn.Rollback();
                }
                blnReturn = false;
                throw;
            }
            finally
            {
                if (rcnn != null)
                {
                    rcnn.Dispose();
                }
            }
            return blnReturn;
        }

        public bool SetDefaultsForNewEOYTotal(ref dstEOYTotal.tblEOYTotalRow rdrEOYTotal)
        {
            bool blnReturn = true;
            try
            {
            }
            catch (SqlException exception)
            {
                throw exception;
            }
            catch (Exception exception)
            {
                throw exception;
            }
            return blnReturn;
        }

        public bool GetPortalEOYTotalRow(int vintPK, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnReturn = true;
            clsDALPortalEOYTotal objDAL = new clsDALPortalEOYTotal();
            try
            {
                blnReturn = objDAL.SelectRow(vintPK, ref rdtPortalEOYTotal);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        public bool GetPortalEOYTotalRows(ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnReturn = true;
            clsDALPortalEOYTotal objDAL = new clsDALPortalEOYTotal();
            try
            {
                blnReturn = objDAL.SelectRows(ref rdtPortalEOYTotal);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// The company's year-end totals waiting for upload to the portal; true when there are any.
        /// </summary>
        public bool GetPortalEOYTotalRowsPendingUploadByCompany(int vlngFKCompany, ref dstxPortalEOYTotal.vwPortalEOYTotalDataTable rdtPortalEOYTotal)
        {
            bool blnReturn = true;
            clsDALPortalEOYTotal objDAL = new clsDALPortalEOYTotal();
            try
            {
                blnReturn = objDAL.SelectRowsPendingUploadByCompany(vlngFKCompany, ref rdtPortalEOYTotal);
            }
            catch (SqlException exception)
            {
                blnReturn = false;
                throw exception;
            }
            catch (Exception exception)
            {
                blnReturn = false;
                throw exception;
            }
            return blnReturn;
        }
    }
}
