/*
 * Decides whether an RTILog row may be written by looking only at the shared message list:
 * messages already added by earlier checks make it return false.
 */
using System;
using System.Collections.Generic;
using DraleRix;

namespace CALDATIX
{
    public class clsRTILogValidate
    {
        public Boolean ValidateRTILog(BELNETIX.dstRTILog.tblRTILogRow vdrRTILog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            /**********************************************
             * Job Name:        Validate RTILog.
             * Job Description: This method will check that all rules have been complied with
             *                  regarding the row data.
             **********************************************/

            #endregion

            try
            {

                // The row itself is never read; an empty list gives true, and a list holding two
                // messages gives false.
                if (rlsBLLMessage.Count > 0)
                {
                    booSuccessful = false;
                }
            }
            catch (System.Data.SqlClient.SqlException exc_SQLException)
            {
                booSuccessful = false;
                throw exc_SQLException;
            }
            catch (Exception exc_Exception)
            {
                // A null list throws here and is rethrown to the caller.
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
    }
}
