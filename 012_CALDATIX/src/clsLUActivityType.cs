/*
 * Business-layer wrapper for the activity type lookup table. Each method builds its own
 * clsDALLUActivityType, forwards the call and returns the DAL's bool, so no state is shared
 * between calls and they can come in any order. Inserts and updates first pass the row and the
 * caller's message list to clsLUActivityTypeValidate, and they reach the database only when it
 * returns true. SaveRow picks update or insert from the row key without that step. Overloads
 * taking a SqlConnection and SqlTransaction hand both straight to the DAL, and every exception is
 * rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Windows.Forms;
using System.Data.SqlClient;




namespace CALDATIX {
    public class clsLUActivityType {
        /// <summary>
        /// Fetches one row by primary key. The caller's table goes to SelectRow by ref, so whatever
        /// the DAL loads into it or assigns to it reaches the caller's variable, and the DAL's flag
        /// is returned as is.
        /// </summary>
        public bool GetLUActivityTypeRow(int vintPK, ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                blnReturn = objDALLUActivityType.SelectRow(vintPK, ref rdtLUActivityType);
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
        /// Hands the caller's table by ref to SelectRows and returns the DAL's flag; no key or
        /// filter is passed.
        /// </summary>
        public bool GetLUActivityTypeRows(ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                blnReturn = objDALLUActivityType.SelectRows(ref rdtLUActivityType);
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
        /// Returns the DAL's flag unchanged; the outcome for a key with no matching row is decided
        /// by the DAL.
        /// </summary>
        public bool DeleteLUActivityTypeRow(int vintPK) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                blnReturn = objDALLUActivityType.DeleteRow(vintPK);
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
        /// Calls DeleteRows with no key or filter and returns its flag; nothing is validated or
        /// confirmed here.
        /// </summary>
        public bool DeleteLUActivityTypeRows() {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                blnReturn = objDALLUActivityType.DeleteRows();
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
        /// Validates, then inserts. Only when ValidateLUActivityType returns true is the row
        /// inserted, and the DAL writes the new key into rintPKRowJustInserted through ref. On
        /// false the database is untouched, rintPKRowJustInserted keeps the caller's value and the
        /// method returns false.
        /// </summary>
        public bool InsertRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();
            clsLUActivityTypeValidate objValidate = new clsLUActivityTypeValidate();
            try {
                if (objValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage) == true) {
                    blnReturn = objDALLUActivityType.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted);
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
        /// Same validate-then-insert path, but the insert runs on the caller's connection and
        /// transaction. This method neither opens, commits nor rolls them back, so after any result
        /// or exception that is the caller's job.
        /// </summary>
        public bool InsertRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  SqlConnection rcnn
        , ref SqlTransaction rtrn) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();
            clsLUActivityTypeValidate objValidate = new clsLUActivityTypeValidate();
            try {
                if (objValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage) == true) {
                    blnReturn = objDALLUActivityType.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Validates, then updates on true. No separate key is passed, so the DAL works from the
        /// row itself; a false validation skips the database.
        /// </summary>
        public bool UpdateRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType
        , ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();
            clsLUActivityTypeValidate objValidate = new clsLUActivityTypeValidate();
            try {
                if (objValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage) == true) {
                    blnReturn = objDALLUActivityType.UpdateRow(vdrLUActivityType);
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
        /// Transactional form of UpdateRow: validation is the same, and commit or rollback of the
        /// caller's transaction stays with the caller.
        /// </summary>
        public bool UpdateRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType
        , ref List<clsBLLMessage> rlsBLLMessage, ref  SqlConnection rcnn, ref SqlTransaction rtrn) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();
            clsLUActivityTypeValidate objValidate = new clsLUActivityTypeValidate();
            try {
                if (objValidate.ValidateLUActivityType(vdrLUActivityType, ref rlsBLLMessage) == true) {
                    blnReturn = objDALLUActivityType.UpdateRow(vdrLUActivityType, ref rcnn, ref rtrn);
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
        /// Chooses the write by key. When lngPKLUActivityType is above zero the row is updated:
        /// e.g. 15 updates the row keyed 15 and leaves rintPKRowJustInserted alone. When it is zero
        /// or below, e.g. 0, the row is inserted and the DAL sets the new key. No validator runs
        /// here, so rlsBLLMessage is left as passed.
        /// </summary>
        public bool SaveRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                if (vdrLUActivityType.lngPKLUActivityType > 0) {
                    blnReturn = objDALLUActivityType.UpdateRow(vdrLUActivityType);
                } else {
                    blnReturn = objDALLUActivityType.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted);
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
        /// Same key test as the overload above, with both branches running on the caller's
        /// connection and transaction.
        /// </summary>
        public bool SaveRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType
        , ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref  SqlConnection rcnn
        , ref SqlTransaction rtrn) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                if (vdrLUActivityType.lngPKLUActivityType > 0) {
                    blnReturn = objDALLUActivityType.UpdateRow(vdrLUActivityType, ref rcnn, ref rtrn);
                } else {
                    blnReturn = objDALLUActivityType.InsertRow(vdrLUActivityType, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Fills a key-fields view table through SelectRowsForKeyFields. The bare throw statements
        /// rethrow each caught exception unchanged.
        /// </summary>
        public bool GetLUActivityTypeRowsForKeyFields(ref dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsDataTable rdtLUActivityType) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                blnReturn = objDALLUActivityType.SelectRowsForKeyFields(ref rdtLUActivityType);
            } catch (SqlException) {
                blnReturn = false;
                throw;
            } catch (Exception) {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }
    }
}
