/*
 * Acts as a validation step for a DepartmentCosting row that checks no fields itself: it returns
 * false exactly when the supplied message list already has entries.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsDepartmentCostingValidate
    {
        public Boolean ValidateDepartmentCosting
              (
               dstDepartmentCosting.tblDepartmentCostingRow
               vdrDepartmentCosting,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            Boolean blnSuccessful = true;

            try
            {
                #region Field Specific Error Override Validation

                // Messages added by any earlier step, including a previous call that reused the
                // list, cause failure here. A null list throws at Count, and the exception is
                // rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSuccessful = false;
                }
                #endregion

            }

            catch (SqlException e)
            {
                blnSuccessful = false; throw e;
            }
            catch (Exception e)
            {
                blnSuccessful = false; throw e;
            }

            return blnSuccessful;
        }

    }
}
