/*
 * Decides whether a company-week row may be saved by looking only at rlsBLLMessage: a list already
 * holding one or more messages fails validation, while vdrCompanyWeek's fields are never read.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data.Odbc;
using System.Data.OleDb;
using BELNETIX;

namespace CALDATIX
{
    public class clsCompanyWeekValidate
    {
        public bool ValidateCompanyWeek(dstCompanyWeek.tblCompanyWeekRow vdrCompanyWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            try
            {

                if (rlsBLLMessage.Count > 0)
                {
                    // A list with two messages gives false; an empty one, true.
                    blnRetValue = false;
                }
                
            }

            catch (SqlException e)
            {
                blnRetValue = false;
                throw e;
            }

            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
    }
}
