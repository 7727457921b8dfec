using CALDATIX;
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    /// <summary>
    /// Validation is decided by the message list alone. The company index row is not read.
    /// </summary>
    public class clsCompanyIndexValidate
    {
        /// <summary>
        /// Reports the company index row as invalid when messages have been collected for it.
        /// </summary>
        public bool ValidateCompanyIndex(dstCompanyIndex.tblCompanyIndexRow vdrCompanyIndex, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // declare output variable
            bool _blnReturn = true;

            try
            {

                // An empty list returns true and any message returns false, including messages
                // left over from unrelated checks.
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
