/*
 * Decides whether a submission row may proceed from the caller's message list alone. No entries
 * means true; exceptions pass on to the caller.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsSubmissionValidate
    {

        public Boolean ValidateSubmission(dstSubmission.tblSubmissionRow vdrSubmission, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean _isOk = true;

            try
            {
                // Any entry, regardless of its type, turns the result to false. A null list throws
                // before any result is returned.
                if (rlsBLLMessage.Count > 0)
                {
                    _isOk = false;
                }
            }
            catch (SqlException expSql)
            {
                _isOk = false;
                throw expSql;
            }
            catch (Exception exp)
            {
                _isOk = false;
                throw exp;
            }

            // Return result
            return _isOk;
        }

    }
}
