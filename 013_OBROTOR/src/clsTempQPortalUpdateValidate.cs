/*
 * Checks a dstTempQPortalUpdate row and returns true for any input, null included: the try block
 * holds no statements, so neither catch branch runs, the row is never read and rlsBLLMessage is
 * left as passed.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsTempQPortalUpdateValidate
    {
        #region Public Methods

        public bool ValidateTempQPortalUpdate(dstTempQPortalUpdate.tblTempQPortalUpdateRow vdrTempQPortalUpdate, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
            }
            catch (SqlException exc)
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

        #endregion Public Methods
    }
}
