/*
 * Validation of an employee addition or deduction row consults only the message list passed in.
 * The result is false when it already holds messages, and the row is never inspected.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
	public class clsEmployeeAdditionDeductionValidate
	{
        public bool ValidateEmployeeAdditionDeduction(dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Earlier messages in the list make this return false. A null list raises
                // NullReferenceException, which the general catch rethrows.
                if (rlsBLLMessage.Count > 0)
                    blnReturn = false;
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
