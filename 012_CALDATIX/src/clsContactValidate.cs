using CALDATIX;
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Only the message list decides the result. No field of the contact row is checked.
    /// </summary>
    public class clsContactValidate
    {
        /// <summary>
        /// Reports the contact row as invalid when messages have been collected for it.
        /// </summary>
        public bool ValidateContact(dstContact.tblContactRow vdrContact, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            try
            {

                // An empty list returns true and any message returns false. A null list throws,
                // and the exception is rethrown.
                if (rlsBLLMessage.Count > 0)
                {
                    // one or more messages generated
                    _blnReturn = false;
                }

            }
            catch (SqlException sqlexc)
            {
                // This value is never returned, because the throw follows immediately.
                _blnReturn = false;

                throw sqlexc;
            }
            catch (Exception exc)
            {
                _blnReturn = false;

                throw exc;
            }


            // return output variable
            return _blnReturn;
        }
    }
}
