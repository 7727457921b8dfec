/*
 * Business-layer wrapper for remittance report rows. Every public method creates a fresh
 * clsDALUserCompany-style data object, clsDALReportIRRemittance, hands its arguments straight
 * through, and returns that object's Boolean. Reads fill a caller-supplied typed DataTable by
 * primary key, by all rows, or by one of four foreign keys, and deletes take the same choices.
 * InsertRow and UpdateRow run clsReportIRRemittanceValidate on the row and the caller's message
 * list first, and reach the database only when it passes. Each write also has an overload taking a
 * caller's SqlConnection and SqlTransaction, so several writes can share one transaction.
 * Exceptions are rethrown, so a failure reaches the caller either as false or as an exception.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;
namespace CALDATIX
{
	/// <summary>
	/// Holds no fields, so instances are interchangeable and each call stands alone with its own
	/// data-layer object.
	/// </summary>
	public class clsReportIRRemittance
	{
        /// <summary>
        /// Fills rdtReportIRRemittance with the row whose primary key is vintPK. What the table
        /// holds when no row matches, and whether false comes back then, is decided by SelectRow.
        /// </summary>
        public bool GetReportIRRemittanceRow(int vintPK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.SelectRow(vintPK, ref rdtReportIRRemittance);
            }
            catch (SqlException SQLex)
            {
                // The rethrow leaves before the return, so this false is never seen. Callers get
                // the exception instead of a false result, and the same holds for every catch
                // block in this class.
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Loads every row of the table into the caller's DataTable through a single SelectRows
        /// call, with no filter.
        /// </summary>
        public bool GetReportIRRemittanceRows(ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.SelectRows(ref rdtReportIRRemittance);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Deletes the single row keyed by vintPK. No validator runs on the delete path.
        /// </summary>
        public bool DeleteReportIRRemittanceRow(int vintPK)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes all remittance report rows in one data-layer call, with no filter and no
        /// validation in this layer.
        /// </summary>
        public bool DeleteReportIRRemittanceRows()
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Validates before inserting. When the validator returns false, the method returns false
        /// without calling the data layer, rintPKRowJustInserted keeps the value the caller passed,
        /// and rlsBLLMessage holds whatever the validator left in it.
        /// </summary>
        public bool InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

            try
            {
				// Messages already in rlsBLLMessage reach the validator because the list is shared
				// by ref. Sibling validators such as clsSectionValidate return false as soon as
				// that list is non-empty.
				if(objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
				{
					// rintPKRowJustInserted goes to the data layer by ref, so its value after this
					// call is whatever InsertRow sets.
					blnSuccessful = objReportIRRemittanceDAL.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted);
				}
				else
				{
					blnSuccessful = false;
				}
 
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Follows the same validate-then-insert path, but the insert uses the caller's connection
        /// and transaction. This method neither commits nor rolls back, so the outcome belongs to
        /// the caller.
        /// </summary>
        public bool InsertRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

			
            try
            {
				if(objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
				{
					blnSuccessful = objReportIRRemittanceDAL.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccessful = false;
				}
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Validates first and then updates the row. The update is keyed by the row itself, since
        /// no separate key argument is passed.
        /// </summary>
        public bool UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

            try
            {
				if(objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
				{
					blnSuccessful = objReportIRRemittanceDAL.UpdateRow(vdrReportIRRemittance);
				}
				else
				{
					blnSuccessful = false;
				}

            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

		
        /// <summary>
        /// Transactional form of UpdateRow. Nothing reaches the database if validation fails, and
        /// rcnn and rtrn pass straight through without being committed here.
        /// </summary>
        public bool UpdateRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();
            clsReportIRRemittanceValidate objReportIRRemittanceValidate = new clsReportIRRemittanceValidate();

			
            try
            {
				if(objReportIRRemittanceValidate.ValidateReportIRRemittance(vdrReportIRRemittance, ref rlsBLLMessage))
				{
					blnSuccessful = objReportIRRemittanceDAL.UpdateRow(vdrReportIRRemittance, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccessful = false;
				}
			
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Chooses update or insert from the row's own key and never calls the validator. For
        /// example, lngPKReportIRRemittance 42 goes to UpdateRow, while 0 or -1 goes to InsertRow
        /// and fills rintPKRowJustInserted.
        /// </summary>
        public bool SaveRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                // Any key above zero counts as an existing row, so a new row must carry zero or a
                // negative key to be inserted.
                if (vdrReportIRRemittance.lngPKReportIRRemittance > 0)
                {
                    blnSuccessful = objReportIRRemittanceDAL.UpdateRow(vdrReportIRRemittance);
                }
                else
                {
                    blnSuccessful = objReportIRRemittanceDAL.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Same insert-or-update choice as the plain SaveRow, with both branches running on the
        /// caller's rcnn and rtrn.
        /// </summary>
        public bool SaveRow(dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();


            try
            {
                if (vdrReportIRRemittance.lngPKReportIRRemittance > 0)
                {
                    blnSuccessful = objReportIRRemittanceDAL.UpdateRow(vdrReportIRRemittance, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccessful = objReportIRRemittanceDAL.InsertRow(vdrReportIRRemittance, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }


        /// <summary>
        /// Fills the table with rows whose pay-frequency foreign key equals vintFK. The other
        /// GetRowsByFK methods differ only in which data-layer select they call.
        /// </summary>
        public bool GetRowsByFKLUPayFrequency(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.SelectByFKLUPayFrequency(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Selects the rows that reference company vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.SelectByFKCompany(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Selects the rows that reference tax year vintFK.
        /// </summary>
        public bool GetRowsByFKLUTaxYear(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.SelectByFKLUTaxYear(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Selects the rows that reference user vintFK.
        /// </summary>
        public bool GetRowsByFKUser(int vintFK, ref dstReportIRRemittance.tblReportIRRemittanceDataTable rdtReportIRRemittance)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.SelectByFKUser(vintFK, ref rdtReportIRRemittance);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Deletes every row referencing pay frequency vintFK in one data-layer call. The three
        /// DeleteRowsByFK methods below mirror this with their own key.
        /// </summary>
        public bool DeleteRowsByFKLUPayFrequency(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.DeleteByFKLUPayFrequency(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes all rows for company vintFK, with no validation and outside any caller
        /// transaction.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes all rows for tax year vintFK.
        /// </summary>
        public bool DeleteRowsByFKLUTaxYear(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.DeleteByFKLUTaxYear(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

        /// <summary>
        /// Removes all rows for user vintFK.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnSuccessful = true;
            clsDALReportIRRemittance objReportIRRemittanceDAL = new clsDALReportIRRemittance();

            try
            {
                blnSuccessful = objReportIRRemittanceDAL.DeleteByFKUser(vintFK);
            }
            catch (SqlException SQLex)
            {
                blnSuccessful = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccessful = false;
                throw ex;
            }

            return blnSuccessful;
        }

	}
}
