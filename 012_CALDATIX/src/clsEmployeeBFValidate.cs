using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for BF rows. The row is not checked; it fails only when the message list already
    /// contains entries.
    /// </summary>
    public class clsEmployeeBFValidate
    {
        #region public Methods

        public bool ValidateEmployeeBF(BELNETIX.dstEmployeeBF.tblEmployeeBFRow vdrEmployeeBF, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;

            try
            {
                // A non-empty message list coming in causes validation to return false.
                if (rlsBLLMessage.Count > 0)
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

        #endregion public Methods
    }
}
