using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Validator for SAP rows. The row is not checked; it fails only when the message list is
    /// already non-empty.
    /// </summary>
    public class clsEmployeeSAPValidate
    {
        #region public Methods

        public bool ValidateEmployeeSAP(BELNETIX.dstEmployeeSAP.tblEmployeeSAPRow vdrEmployeeSAP, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool bln = true;

            try
            {
                // Messages carried over from earlier validation make this row fail as well.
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
