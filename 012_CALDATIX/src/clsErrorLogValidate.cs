using CALDATIX;
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// The row itself is never inspected. The outcome depends only on the message list the caller
    /// passes in.
    /// </summary>
    public class clsErrorLogValidate
    {
        /// <summary>
        /// Reports the error log row as invalid when messages have been collected for it.
        /// </summary>
        public bool ValidateErrorLog(dstErrorLog.tblErrorLogRow vdrErrorLog, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            try
            {

                // An empty list returns true and any message returns false. A null list raises
                // NullReferenceException, which the generic catch rethrows.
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
