/*
 * Returns a pass/fail flag for a payroll status row that turns solely on the caller's message
 * list, which this code leaves unchanged.
 */
#region NameSpaces

using System;
using System.Collections.Generic;
using BELNETIX;

#endregion

namespace CALDATIX
{
	///<summary>
	/// Class to handle business validation for dstReportEPSPayrollStatus.tblReportEPSPayrollStatusDataTable 
	///</summary>
	public class clsReportEPSPayrollStatusValidate
	{
		#region Methods

        #region ValidationRules

        public bool ValidateReportEPSPayrollStatus(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus,ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			try
			{
				// An empty list returns true; a list with even 1 earlier message returns false,
				// and a null list throws and is rethrown.
				if (rlsBLLMessage.Count > 0)
				{
					blnFunctionReturnValue = false;
				}			
			}// try
			catch (System.Data.SqlClient.SqlException ex)
			{				
				blnFunctionReturnValue = false;
				throw ex;
			}// catch
			catch (System.Exception ex)
			{				
				blnFunctionReturnValue = false;
				throw ex;
			}// catch

			return blnFunctionReturnValue;
		}//ValidateReportEPSPayrollStatus
        #endregion

		#endregion
	}
}
