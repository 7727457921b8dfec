/*
 * Gives true when the message list is empty and false when it already holds messages; the row's
 * values are not read. A null list makes Count throw, and the catch blocks pass that exception to
 * the caller.
 */
using System;
using System.Collections.Generic;

using System.Data.SqlClient;

using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsCompanyActivityValidate
    {

        public Boolean ValidateCompanyActivity(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean _isOk = true;

            try
            {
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
