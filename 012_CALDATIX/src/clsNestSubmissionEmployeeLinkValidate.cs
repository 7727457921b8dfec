/*
 * Judges a link row between a submission and an employee by the state of the shared message list.
 * It returns true only while that list is empty, and it adds nothing to the list.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;
using BELNETIX;

namespace CALDATIX
{
    public class clsNestSubmissionEmployeeLinkValidate
    {
        public bool ValidateNestSubmissionEmployeeLink(dstNestSubmissionEmployeeLink.tblNestSubmissionEmployeeLinkRow vdrNestSubmissionEmployeeLink, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {
                //Test for messages

                if (rlsBLLMessage.Count > 0)
                {
                    // Any message already present, whichever check added it, makes the result
                    // false here. For example, two messages give false.
                    blnReturn = false;
                }
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }
    }
}
