/*
 * Gives the go-ahead for a company row unless the message list it receives holds a message of
 * Critical type. The list is only read, and exceptions pass on to the caller.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Data.SqlClient;

using BELNETIX;

namespace CALDATIX
{
    public class clsCompanyValidate
    {

        public Boolean ValidateCompany(dstCompany.tblCompanyRow vdrCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean _isOk = true;

            try
            {
                // Only Critical messages block the row. Two non-critical messages give a count of
                // 0 and the result true, while one Critical among them gives a count of 1 and the
                // result false.
                if (rlsBLLMessage.Where(m => m.MessageType == clsEnum.enmMessageType.Critical).Count() > 0)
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
