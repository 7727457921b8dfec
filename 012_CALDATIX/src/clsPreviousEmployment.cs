/*
 * Business-layer wrapper for previous employment rows. Every method makes its own
 * clsDALPreviousEmployment, forwards the call and returns the DAL's bool, so no state is shared
 * between calls. Insert and update first run clsPreviousEmploymentValidate with the caller's
 * message list and write only when it returns true. SaveRow picks update or insert from the row
 * key without that check. Besides the key-based calls, rows can be read or deleted by employee or
 * tax district foreign key. Transactional overloads pass the caller's connection and transaction
 * to the DAL untouched, and all exceptions are rethrown.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Windows.Forms;
using System.Data.SqlClient;




namespace CALDATIX {
    public class clsPreviousEmployment {
        /// <summary>
        /// Fetches one row by primary key into the caller's table, passed by ref so the DAL's
        /// filling or replacement reaches the caller; the DAL's flag is returned.
        /// </summary>
        public bool GetPreviousEmploymentRow(int vintPK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.SelectRow(vintPK, ref rdtPreviousEmployment);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        public bool GetPreviousEmploymentRows(ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                // No key or filter is passed; which rows land in the table is up to SelectRows.
                blnReturn = objDALPreviousEmployment.SelectRows(ref rdtPreviousEmployment);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Deletes by primary key and returns the DAL's flag; the result for a key with no row is
        /// the DAL's to decide.
        /// </summary>
        public bool DeletePreviousEmploymentRow(int vintPK) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.DeleteRow(vintPK);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Calls DeleteRows with no key or filter and with no validation or confirmation here; the
        /// flag comes from the DAL.
        /// </summary>
        public bool DeletePreviousEmploymentRows() {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.DeleteRows();
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Validates, then inserts. When ValidatePreviousEmployment returns true, the DAL inserts
        /// the row and writes the new key into rintPKRowJustInserted through ref. When it returns
        /// false, nothing is written, rintPKRowJustInserted keeps the caller's value and false is
        /// returned.
        /// </summary>
        public bool InsertRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();
            clsPreviousEmploymentValidate objValidate = new clsPreviousEmploymentValidate();
            try {
                if (objValidate.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage) == true) {
                    blnReturn = objDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted);
                } else {
                    blnReturn = false;
                }
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same validate-then-insert path on the caller's connection and transaction. Nothing here
        /// opens, commits or rolls back, so the caller must settle the transaction after a true, a
        /// false or an exception.
        /// </summary>
        public bool InsertRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  SqlConnection rcnn
        , ref SqlTransaction rtrn) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();
            clsPreviousEmploymentValidate objValidate = new clsPreviousEmploymentValidate();
            try {
                if (objValidate.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage) == true) {
                    blnReturn = objDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                } else {
                    blnReturn = false;
                }
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Validates, then updates on true. The DAL gets only the row, so it must locate the stored
        /// record from the row's own data.
        /// </summary>
        public bool UpdateRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment
        , ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();
            clsPreviousEmploymentValidate objValidate = new clsPreviousEmploymentValidate();
            try {
                if (objValidate.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage) == true) {
                    blnReturn = objDALPreviousEmployment.UpdateRow(vdrPreviousEmployment);
                } else {
                    blnReturn = false;
                }
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional form of UpdateRow with the same validation; the caller keeps ownership of
        /// the connection and transaction.
        /// </summary>
        public bool UpdateRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment
        , ref List<clsBLLMessage> rlsBLLMessage, ref  SqlConnection rcnn, ref SqlTransaction rtrn) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();
            clsPreviousEmploymentValidate objValidate = new clsPreviousEmploymentValidate();
            try {
                if (objValidate.ValidatePreviousEmployment(vdrPreviousEmployment, ref rlsBLLMessage) == true) {
                    blnReturn = objDALPreviousEmployment.UpdateRow(vdrPreviousEmployment, ref rcnn, ref rtrn);
                } else {
                    blnReturn = false;
                }
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Chooses the write by key. When lngPKPreviousEmployment is above zero the row is updated:
        /// e.g. 42 updates the row keyed 42 and leaves rintPKRowJustInserted unchanged. When it is
        /// zero or below, the row is inserted and the DAL sets the new key. The validator is not
        /// called, so rlsBLLMessage stays as passed.
        /// </summary>
        public bool SaveRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                if (vdrPreviousEmployment.lngPKPreviousEmployment > 0) {
                    blnReturn = objDALPreviousEmployment.UpdateRow(vdrPreviousEmployment);
                } else {
                    blnReturn = objDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted);
                }
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same key test as the overload above, with both the update and the insert running on the
        /// caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  SqlConnection rcnn
        , ref SqlTransaction rtrn) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                if (vdrPreviousEmployment.lngPKPreviousEmployment > 0) {
                    blnReturn = objDALPreviousEmployment.UpdateRow(vdrPreviousEmployment, ref rcnn, ref rtrn);
                } else {
                    blnReturn = objDALPreviousEmployment.InsertRow(vdrPreviousEmployment, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Reads by employee foreign key. vintFK and the caller's table go to SelectByFKEmployee,
        /// the table by ref, and the DAL's flag is returned.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.SelectByFKEmployee(vintFK, ref rdtPreviousEmployment);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Same pattern keyed by tax district: SelectByFKTaxDistrict receives vintFK and fills the
        /// caller's table.
        /// </summary>
        public bool GetRowsByFKTaxDistrict(int vintFK, ref dstPreviousEmployment.tblPreviousEmploymentDataTable rdtPreviousEmployment) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.SelectByFKTaxDistrict(vintFK, ref rdtPreviousEmployment);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes all rows the DAL matches to employee vintFK in one call, without validation, and
        /// returns its flag.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.DeleteByFKEmployee(vintFK);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Tax district counterpart of the employee delete: DeleteByFKTaxDistrict removes the rows
        /// matching vintFK, with no check here.
        /// </summary>
        public bool DeleteRowsByFKTaxDistrict(int vintFK) {
            bool blnReturn = true;
            clsDALPreviousEmployment objDALPreviousEmployment = new clsDALPreviousEmployment();

            try {
                blnReturn = objDALPreviousEmployment.DeleteByFKTaxDistrict(vintFK);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
