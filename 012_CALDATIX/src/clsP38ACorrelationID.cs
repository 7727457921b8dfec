/*
 * Business layer for correlation ID rows, sitting between callers and the clsDALP38ACorrelationID
 * data class. Reads and deletes pass straight through to the data class. Inserts, updates and
 * saves first run clsP38ACorrelationIDValidate, which may add messages to the caller's list, and
 * call the data class only when validation returns true. Each method builds its own data and
 * validator objects, so the class keeps no state between calls. Overloads taking a SqlConnection
 * and SqlTransaction hand them to the data class so that several writes can share one transaction
 * managed by the caller.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data; //Exceptions
using System.Data.SqlClient; //Exceptions
using System.Windows.Forms;

namespace CALDATIX
{
    using BELNETIX;
    using DraleRix;
    // clsBLLP38ACorrelationID
    public class clsP38ACorrelationID
    {
        // GetP38ACorrelationIDRow
        public bool GetP38ACorrelationIDRow(System.Int32 vintPK, 
            ref dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
        {
            bool boolSuccess = true;
            // A new data-access object is made on every call; nothing is cached on this class.
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();

            try
            {
                // The caller's table is passed by ref, so the data class can fill it with the row
                // for vintPK; the bool it reports becomes this method's result.
                boolSuccess = clsDALP38ACorrelationID.SelectRow(vintPK, ref rdtP38ACorrelationID);
            }
            catch (SqlException SQLex)
            {
                // SqlException is caught before the general handler so database errors land here;
                // either way the exception is rethrown, so this false never reaches a caller.
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            // Because every exception is rethrown, a false return can only come from the data
            // class itself.
            return (boolSuccess);
        }
        // GetP38ACorrelationIDRows
        public bool GetP38ACorrelationIDRows(ref dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();

            try
            {
                // Same pattern as the single-row read, but with no key: the caller's table is
                // handed to SelectRows unfiltered.
                boolSuccess = clsDALP38ACorrelationID.SelectRows(ref rdtP38ACorrelationID);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // DeleteP38ACorrelationIDRow
        public bool DeleteP38ACorrelationIDRow(System.Int32 vintPK)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();

            try
            {
                // Deletes by primary key; the result is whatever DeleteRow reports.
                boolSuccess = clsDALP38ACorrelationID.DeleteRow(vintPK);
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // DeleteP38ACorrelationIDRows
        public bool DeleteP38ACorrelationIDRows()
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();

            try
            {
                // No filter is passed, so which rows go is decided entirely by DeleteRows in the
                // data class.
                boolSuccess = clsDALP38ACorrelationID.DeleteRows();
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // InsertRow
        public bool InsertRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();
            // The validator is also new per call, so messages collect only in the caller's list
            // and not in any state here.
            clsP38ACorrelationIDValidate clsP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                // Validation must come first: when it returns false the insert is skipped,
                // rintPKRowJustInserted keeps the value the caller set, and the list explains why.
                if (clsP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID,
                    ref rlsBLLMessage))
                {
                    // On success the data class writes the row and reports the generated key back
                    // through rintPKRowJustInserted.
                    boolSuccess = clsDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID,
                        ref rintPKRowJustInserted);
                }
                else
                {
                    // False on this branch means the row failed validation rather than a database
                    // error; the caller should read rlsBLLMessage for the reason.
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // uses an existing connection and transaction, which are provided ref parameters
        public bool InsertRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate clsP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                if (clsP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID,
                    ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref to the data class; this
                    // method never opens, commits or rolls back either one, so the caller must
                    // finish the transaction after all related writes.
                    boolSuccess = clsDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID,
                        ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    // A validation failure leaves the shared transaction untouched, so the caller
                    // can still decide whether to roll back earlier writes.
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // UpdateRow
        public bool UpdateRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate clsP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                if (clsP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID,
                    ref rlsBLLMessage))
                {
                    // Update without a caller-supplied connection; the target row is identified by
                    // the data in vdrP38ACorrelationID itself.
                    boolSuccess = clsDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID);
                }
                else
                {
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // overload which specifies a connection and transaction to use - these are provided as ref parameters
        // can be useful for batch updates
        public bool UpdateRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate clsP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                if (clsP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID,
                    ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction, so whether this update is kept depends
                    // on how the caller ends that transaction.
                    boolSuccess = clsDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    boolSuccess = false;
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }

        // SaveRow
        // INSERT - provide PK (long) parameter as ref and it returns with new PK
        // UPDATE - provide PK (long) parameter with PK number from link or as altered by user.
        public bool SaveRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
                                        ref int rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage)
        {
            // The validator is called first on this path, and its messages are added to rlsBLLMessage.
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate clsP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                // The negated test lets a failed validation skip both the update and the insert
                // branches below.
                if (!clsP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID,
                    ref rlsBLLMessage))
                {
                    boolSuccess = false;
                }
                // call insert or update based on key quantity
                else if (vdrP38ACorrelationID.lngPKP38ACorrelationID > 0)
                {
                    // A key above zero means an existing row: for example lngPKP38ACorrelationID =
                    // 42 updates row 42, and rintPKRowJustInserted is not touched on this path.
                    boolSuccess = clsDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID);
                }
                else
                {
                    // A key of zero or below takes the insert path, and the new key comes back
                    // through rintPKRowJustInserted.
                    boolSuccess = clsDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID,
                        ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            return (boolSuccess);
        }
        // overload which specifies a connection and transaction to use - these are provided as ref parameters
        // can be useful for batch updates
        public bool SaveRow(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
                                        ref int rintPKRowJustInserted,
                                        ref List<clsBLLMessage> rlsBLLMessage,
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool boolSuccess = true;
            clsDALP38ACorrelationID clsDALP38ACorrelationID = new clsDALP38ACorrelationID();
            clsP38ACorrelationIDValidate clsP38ACorrelationIDValidate = new clsP38ACorrelationIDValidate();

            try
            {
                // Same validate-then-choose order as the overload above, but both branches reuse
                // the caller's connection and transaction.
                if (!clsP38ACorrelationIDValidate.ValidateP38ACorrelationID(vdrP38ACorrelationID,
                    ref rlsBLLMessage))
                {
                    boolSuccess = false;
                }
                // call insert or update based on key quantity
                else if (vdrP38ACorrelationID.lngPKP38ACorrelationID > 0)
                {
                    // Existing row updated within the shared transaction; nothing is committed
                    // here.
                    boolSuccess = clsDALP38ACorrelationID.UpdateRow(vdrP38ACorrelationID,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    // The new key is returned at once, even though the caller can still roll the
                    // transaction back and so discard the row.
                    boolSuccess = clsDALP38ACorrelationID.InsertRow(vdrP38ACorrelationID,
                        ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLex)
            {
                boolSuccess = false;
                throw (SQLex);
            }
            catch (Exception Ex)
            {
                boolSuccess = false;
                throw (Ex);
            }

            // True only if validation passed and the chosen data call reported success.
            return (boolSuccess);
        }
    }
}
