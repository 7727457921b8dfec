/*
 * Inserts one tblActivity row in the target database after clsActivityValidate approves it, and
 * returns the DAL's result unchanged. A rejected row returns false without any database call, and
 * any exception from validation or the DAL is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblActivity in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALActivity. Exceptions are rethrown.
    /// </summary>
    public class clsActivity
    {
        public Boolean InsertRow(dstActivity.tblActivityRow vdrActivity, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetVal = true;
            clsDALActivity objDALActivity = new clsDALActivity();
            clsActivityValidate objActivityValidate = new clsActivityValidate();

            try
            {
                // When validation fails the DAL is not called, so rintPKRowJustInserted keeps
                // whatever value the caller passed in.
                if (objActivityValidate.ValidateActivity(vdrActivity, ref rlsBLLMessage))
                {
                    blnRetVal = objDALActivity.InsertRow(vdrActivity, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (SqlException sqlexc)
            {
                blnRetVal = false;
                throw sqlexc;
            }
            catch (Exception exc)
            {
                blnRetVal = false;
                throw exc;
            }
            // False here means either a rejected row or a false result from the DAL; a thrown
            // exception skips this line.
            return blnRetVal;
        }
    }
}
