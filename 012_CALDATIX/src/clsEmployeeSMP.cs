using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business-layer wrapper over the SMP data access class. Exceptions are rethrown after the
    /// result is set to false.
    /// </summary>
    public class clsEmployeeSMP
    {
        #region public Methods

        public Boolean GetEmployeeSMPRow(int vintPK, ref BELNETIX.dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                bln = objEmployeeSMP.SelectRow(vintPK, ref rdtEmployeeSMP);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        public Boolean GetEmployeeSMPRows(ref BELNETIX.dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                bln = objEmployeeSMP.SelectRows(ref rdtEmployeeSMP);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        public bool DeleteEmployeeSMPRow(int vintPK)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                bln = objEmployeeSMP.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        public bool DeleteEmployeeSMPRows()
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                bln = objEmployeeSMP.DeleteRows( );
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// Validates before inserting; on failure nothing is written and false is returned with the
        /// messages left in the list.
        /// </summary>
        public bool InsertRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    bln = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
                else
                {
                    bln = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// Transactional insert. The caller supplies the open connection and transaction and is
        /// responsible for committing or rolling back.
        /// </summary>
        public bool InsertRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    bln = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// Validates before updating; if validation fails, false is returned and no update is
        /// attempted.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    bln = objEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    bln = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// Transactional update carried out under the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();
            CALDATIX.clsEmployeeSMPValidate objEmployeeSMPValidate = new clsEmployeeSMPValidate();

            try
            {
                if (objEmployeeSMPValidate.ValidateEmployeeSMP(vdrEmployeeSMP, ref rlsBLLMessage))
                {
                    bln = objEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// A key above zero means update; zero or below means insert, with the new key returned
        /// through the ref. No validation is run on this path.
        /// </summary>
        public bool SaveRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    bln = objEmployeeSMP.UpdateRow(vdrEmployeeSMP);
                }
                else
                {
                    bln = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// Transactional save that uses the same key test and also bypasses validation.
        /// </summary>
        public bool SaveRow(BELNETIX.dstEmployeeSMP.tblEmployeeSMPRow vdrEmployeeSMP, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                if (vdrEmployeeSMP.lngPKEmployeeSMP > 0)
                {
                    bln = objEmployeeSMP.UpdateRow(vdrEmployeeSMP, ref rcnn, ref rtrn);
                }
                else
                {
                    bln = objEmployeeSMP.InsertRow(vdrEmployeeSMP, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

       

        /// <summary>
        /// Fills the caller's table with every SMP row belonging to the given employee.
        /// </summary>
        public bool GetRowsByFKEmployee(int vintFK, ref BELNETIX.dstEmployeeSMP.tblEmployeeSMPDataTable rdtEmployeeSMP)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                bln = objEmployeeSMP.SelectByFKEmployee(vintFK, ref rdtEmployeeSMP);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        /// <summary>
        /// Deletes every SMP row belonging to the given employee.
        /// </summary>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool bln = true;

            BELNETIX.clsDALEmployeeSMP objEmployeeSMP = new BELNETIX.clsDALEmployeeSMP();

            try
            {
                bln = objEmployeeSMP.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException exc)
            {
                bln = false;

                throw exc;
            }
            catch (Exception exc)
            {
                bln = false;

                throw exc;
            }

            return bln;
        }

        #endregion public Methods
    }
}
