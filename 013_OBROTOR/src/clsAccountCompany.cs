/*
 * Inserts one tblAccountCompany row in the target database once clsAccountCompanyValidate accepts
 * it, and passes the DAL result straight back to the caller. Validation and insert share the
 * caller's message list by reference, so any message already in that list stops the insert before
 * the database is touched.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblAccountCompany in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALAccountCompany. Exceptions are rethrown.
    /// </summary>
    public class clsAccountCompany
    {
        /// <summary>
        /// The new key can reach rintPKRowJustInserted only through the DAL call; when validation
        /// fails, that variable keeps the caller's value and false is returned.
        /// </summary>
        public bool InsertRow(dstAccountCompany.tblAccountCompanyRow vdrAccountCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALAccountCompany objDALAccountCompany = new clsDALAccountCompany();
            clsAccountCompanyValidate objAccountCompanyValidate = new clsAccountCompanyValidate();

            try 
            {
                if (objAccountCompanyValidate.ValidateAccountCompany(vdrAccountCompany, ref rlsBLLMessage) == true) 
                {
                    blnSuccess = objDALAccountCompany.InsertRow(vdrAccountCompany, ref rintPKRowJustInserted);
                }
                else 
                {
                    blnSuccess = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;
        }
    }
}
