/*
 * Checks a User row by looking only at whether the message list already holds entries, returning
 * false if it does and true when it is empty.
 */
using System;
using System.Collections.Generic;

namespace CALDATIX
{
    public class clsUserValidate
    {
        public Boolean ValidateUser(BELNETIX.dstUser.tblUserRow vdrUser, ref List<clsBLLMessage> rlsBLLMessage)
        {
            #region variable declarations
            Boolean booSuccessful = true;

            /**********************************************
             * Job Name:        Validate User.
             * Job Description: This method will check that all rules have been complied with
             *                  regarding the row data.
             **********************************************/

            #endregion

            try
            {

                // The list is read but not changed, so messages added earlier stay for the caller
                // to show.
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
                // A null list ends here and is rethrown.
                booSuccessful = false;
                throw exc_Exception;
            }

            return booSuccessful;
        }
    }
}
