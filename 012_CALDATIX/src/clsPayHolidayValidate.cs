/*
 * Decides whether a holiday row may be saved by looking only at the message list: with no messages
 * already in rlsBLLMessage it returns true, with one or more it returns false.
 */
using BELNETIX;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsPayHolidayValidate
    {
        public bool ValidatePayHoliday(dstPayHoliday.tblPayHolidayRow vdrPayHoliday, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;

            try
            {
                if ( rlsBLLMessage.Count > 0 )
                {
                    blnRtn = false;
                }

            }
            catch (SqlException e)
            {
                blnRtn = false;
                // Exceptions are rethrown rather than turned into a false result.
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }

    }


}
