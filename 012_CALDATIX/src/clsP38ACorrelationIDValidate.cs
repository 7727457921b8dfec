/*
 * Checks a P38A correlation ID row before it is saved and reports pass or fail through its bool
 * result, sharing a message list with the caller by reference.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsP38ACorrelationIDValidate
    {
        #region Methods
        public bool ValidateP38ACorrelationID(dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID,
                                      ref   List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try 
            {
                // The result depends only on the message list's count: an empty list gives true,
                // one or more entries give false, and a null list throws and is rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }             
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion Methods    

    }
}
