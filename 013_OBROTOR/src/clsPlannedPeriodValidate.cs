using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Validation functions for the PlannedPeriod Table
    /// </summary>
    public class clsPlannedPeriodValidate
    {
        /// <summary>
        /// Validate a PlannedPeriod Row
        /// </summary>
        /// <param name="vdrPlannedPeriod">The Data Row to Validate</param>
        /// <param name="rlsBLLMessage">OUT: The BLLMessages</param>
        /// <returns>Boolean denoting success (true) or failure (false)</returns>
        public bool ValidatePlannedPeriod(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod,
                                       ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Checks nothing on the row itself. It fails only when earlier checks have already
            // added messages to the list, so it must run after those checks and be given the same
            // list.
            bool blnReturn = true;
            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnReturn = false;
                // throw ex resets the stack trace to this line.
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
    }
    
}
