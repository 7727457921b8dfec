/*
 * Business-layer wrapper for employee SMP rows. Each method creates a new
 * BELNETIX.clsDALEmployeeSMP, forwards to it, returns that call's boolean and rethrows any
 * exception. Inserts and updates first call clsEmployeeSMPValidate, which returns false only when
 * the caller's message list already has entries; SaveRow skips that check and picks update or
 * insert from lngPKEmployeeSMP. Overloads with a connection and transaction pass them through by
 * ref, leaving commit and rollback to the caller.
 */
using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Declares no fields, so instances share nothing and each call works only with the objects it
    /// creates or is given.
    /// </summary>
    public class clsEmployeeSMP
    {
        #region public Methods

        /// <summary>
        /// Loads the row with the given primary key into the caller's table by ref through the data
        /// layer's SelectRow.
        /// </summary>
        public Boolean GetEmployeeSMPRow(int vintPK, ref BELNETIX.dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                blnReturn = objEmployeeSMP.SelectRow(vintPK, ref rdtEmployeeSMP);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Calls SelectRows with no employee or other filter argument and fills the caller's table.
        /// </summary>
        public Boolean GetEmployeeSMPRows(ref BELNETIX.dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                blnReturn = objEmployeeSMP.SelectRows(ref rdtEmployeeSMP);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Deletes one row by primary key without a caller transaction. The data layer's boolean is
        /// returned as is.
        /// </summary>
        public bool DeleteEmployeeSMPRow(int vintPK)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                blnReturn = objEmployeeSMP.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Takes no filter argument. To remove one employee's rows, use DeleteRowsByFKEmployee.
        /// </summary>
        public bool DeleteEmployeeSMPRows()
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                blnReturn = objEmployeeSMP.DeleteRows( );
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Non-transactional insert guarded by clsEmployeeSMPValidate. If validation returns false,
        /// the data layer is not called and false is returned.
        /// </summary>
        public bool InsertRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                // The validator tests only the list count, so a list that still holds messages
                // from an earlier call blocks this insert whatever the row contains. Pass an empty
                // list for each save.
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnReturn = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional insert with the same validation. The caller's connection and transaction
        /// go by ref to the data layer, so the row is committed or rolled back with the caller's
        /// other work.
        /// </summary>
        public bool InsertRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnReturn = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Validates, then updates the record identified by the row's own key, outside any
        /// transaction. A false from validation means no write.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                // As with inserts, any message already in the list makes this check fail, so
                // leftover messages from unrelated checks stop the update.
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnReturn = objEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional update with the same validation. The connection and transaction are passed
        /// through unchanged.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    blnReturn = objEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Picks the operation from the key. For example, lngPKEmployeeSMP 7 leads to UpdateRow,
        /// while 0 or a negative key leads to InsertRow. No validator runs here. On the update
        /// path, rintPKRowJustInserted is left as the caller passed it.
        /// </summary>
        public bool SaveRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    blnReturn = objEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    blnReturn = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Transactional SaveRow with the same key test. Whichever data-layer call is chosen
        /// receives the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    blnReturn = objEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

       

        /// <summary>
        /// Fills the caller's table with the SMP rows whose employee key matches vintFK, using
        /// SelectByFKEmployee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref BELNETIX.dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                blnReturn = objEmployeeSMP.SelectByFKEmployee(vintFK, ref rdtEmployeeSMP);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// Removes all SMP rows for the employee key through DeleteByFKEmployee, outside any caller
        /// transaction.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturn = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                blnReturn = objEmployeeSMP.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }

        #endregion public Methods
    }
}
