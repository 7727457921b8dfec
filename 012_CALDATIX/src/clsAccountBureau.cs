using System;
using System.Collections.Generic;
using System.Data; using System.Data.SqlClient;
using BELNETIX; using DraleRix; using System.Transactions;

namespace CALDATIX
{
    /// <summary>
    /// Business-rules wrapper over the account-to-bureau link data layer; it follows the same
    /// pattern as the employee class, with exceptions passed up to the caller.
    /// </summary>
    public class clsAccountBureau
    {
        /// <summary>
        /// Fills the supplied table with the link row for the given key; false comes only from the
        /// data layer.
        /// </summary>
        public Boolean GetAccountBureauRow(int vintPK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.SelectRow(vintPK, ref rdtAccountBureau);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                // Rethrowing by variable name resets the stack trace to this point.
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetAccountBureauRow

        /// <summary>
        /// Loads every account-to-bureau link into the supplied table.
        /// </summary>
        public Boolean GetAccountBureauRows(ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.SelectRows(ref rdtAccountBureau);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetAccountBureauRows
        /// <summary>
        /// Deletes one link by key, with no validation.
        /// </summary>
        public Boolean DeleteAccountBureauRow(int vintPK)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.DeleteRow(vintPK);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteAccountBureauRow
        /// <summary>
        /// Deletes every account-to-bureau link, with no filter.
        /// </summary>
        public Boolean DeleteAccountBureauRows()
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.DeleteRows();
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteAccountBureauRows

        /// <summary>
        /// Inserts only after validation passes; on failure it returns false, the messages explain
        /// why, and no row is written.
        /// </summary>
        public Boolean InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                // Messages already in the caller's list are kept and can make validation fail.
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage) == true)
                {
					// The new key reaches rintPKRowJustInserted only when the insert runs.
					blnOK = objDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end InsertRow
        /// <summary>
        /// Insert within the caller's transaction; commit, rollback and disposal stay with the
        /// caller.
        /// </summary>
        public Boolean InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage) == true)
                {
					blnOK = objDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end InsertRow
        /// <summary>
        /// Updates only after validation passes; otherwise it returns false without writing.
        /// </summary>
        public Boolean UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage) == true)
                {
					blnOK = objDALAccountBureau.UpdateRow(vdrAccountBureau);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end UpdateRow
        /// <summary>
        /// Update on the caller's connection and transaction, with validation run first.
        /// </summary>
        public Boolean UpdateRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage) == true)
                {
					blnOK = objDALAccountBureau.UpdateRow(vdrAccountBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end UpdateRow
        /// <summary>
        /// A key above zero means update and anything else means insert. This path skips validation
        /// and leaves the message list untouched, unlike InsertRow and UpdateRow.
        /// </summary>
        public Boolean SaveRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                // For example, a key of 7 updates link 7, while a key of 0 inserts a new link and
                // returns its key.
                if (vdrAccountBureau.lngPKAccountBureau > 0) // Exisitng Row
                {
                    blnOK = objDALAccountBureau.UpdateRow(vdrAccountBureau);
                }
                else // New Row
                {
                    blnOK = objDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end SaveRow
        /// <summary>
        /// Transactional SaveRow with the same key rule and no validation; the transaction belongs
        /// to the caller.
        /// </summary>
        public Boolean SaveRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                if (vdrAccountBureau.lngPKAccountBureau > 0) // Exisitng Row
                {
                    blnOK = objDALAccountBureau.UpdateRow(vdrAccountBureau, ref rcnn, ref rtrn);
                }
                else // New Row
                {
                    blnOK = objDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end SaveRow
        /// <summary>
        /// Loads the links for one account key.
        /// </summary>
        public Boolean GetRowsByFKAccount(int vintFK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.SelectByFKAccount(vintFK, ref rdtAccountBureau);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetRowsByFKAccount
        /// <summary>
        /// Loads the links for one bureau key.
        /// </summary>
        public Boolean GetRowsByFKBureau(int vintFK, ref dstAccountBureau.tblAccountBureauDataTable rdtAccountBureau)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.SelectByFKBureau(vintFK, ref rdtAccountBureau);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end GetRowsByFKBureau
        /// <summary>
        /// Deletes every link for the given account key.
        /// </summary>
        public Boolean DeleteRowsByFKAccount(int vintFK)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.DeleteByFKAccount(vintFK);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteRowsByFKAccount
        /// <summary>
        /// Deletes every link for the given bureau key.
        /// </summary>
        public Boolean DeleteRowsByFKBureau(int vintFK)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();

            try
            {
                blnOK = objDALAccountBureau.DeleteByFKBureau(vintFK);
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        } // end DeleteRowsByFKBureau

    }
}
