/*
 * Inserts tblContactType rows: the validator runs first, and the data layer is called only when it
 * returns true, with the data layer's result returned. Exceptions from either step are rethrown to
 * the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblContactType in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALContactType. Exceptions are rethrown.
    /// </summary>
    public class clsContactType
    {
        public bool InsertRow(dstContactType.tblContactTypeRow vdrContactType, ref Int32 rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;
            clsDALContactType ODALContactType = new clsDALContactType();
            clsContactTypeValidate OContactTypeValidate = new clsContactTypeValidate();

            try
            {
                // Validation fails whenever the message list already holds entries, so a list
                // reused from an earlier row blocks this insert.
                if (OContactTypeValidate.ValidateContactType(vdrContactType, ref rlsBLLError))
                {
                    // The new key comes back through the ref argument only when this insert runs.
                    blnRtn = ODALContactType.InsertRow(vdrContactType, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }

            }
            catch (SqlException SQLexc)
            {
                blnRtn = false;
                throw SQLexc;
            }
            catch (Exception Exc)
            {
                blnRtn = false;
                throw Exc;
            }

            return blnRtn;
        }
    }
}
