using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Class that provides validation on insert and update methods for table ReportPayAnomaly
    /// </summary>
    public class clsReportPayAnomalyValidate
    {    
        #region "Validation methods"

        /// <summary>
        /// Validates table supplied against values in ReportPayAnomaly.
        /// </summary>
        /// <param name="vdrReportPayAnomaly">The data row containg the cols to validate.</param>
        /// <param name="rlsBLLMessage">The list of validation messages; the row is invalid if it holds any.</param>
        /// <returns>True if the method succeeds, false otherwise.</returns>
        public bool ValidateReportPayAnomaly(dstReportPayAnomaly.tblReportPayAnomalyRow vdrReportPayAnomaly, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool vblnSucceeded = true;
            try
            {
                // No column of the pay anomaly row is checked. The result depends only on whether
                // earlier checks have already put messages in the list, and a null list throws.
                if (rlsBLLMessage.Count>0)
                {
                    vblnSucceeded = false;
                }
            }
            catch (System.Data.SqlClient.SqlException sqlEx)
            {
                // Reading Count can't raise a SqlException, so this handler never runs with the
                // shown code.
                vblnSucceeded = false;
                throw sqlEx;
            }
            catch (System.Exception ex)
            {
                vblnSucceeded = false;
                throw ex;
            }
            return vblnSucceeded;
        }

        #endregion 
    }
}
