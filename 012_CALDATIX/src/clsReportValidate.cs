/*
 * Gives a report row a pass/fail flag from the caller's message list: true while the list is
 * empty, false once it holds any message; the list itself is not changed.
 */
#region NameSpaces

using System;
using System.Collections.Generic;
using BELNETIX;

#endregion

namespace CALDATIX
{
	///<summary>
	/// Class to handle business validation for dstReport.tblReportDataTable 
	///</summary>
	public class clsReportValidate
	{
		#region Methods

        #region ValidationRules

        public bool ValidateReport(dstReport.tblReportRow vdrReport,ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			try
			{
				// A null list throws at Count, and the exception reaches the caller rather than a
				// false result.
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
		}//ValidateReport
        #endregion

		#endregion
	}
}
