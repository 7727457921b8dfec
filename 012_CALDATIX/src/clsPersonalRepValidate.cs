/*
 * Judges a personal-rep row by the caller's message list alone: no message is added, and the
 * result reflects only whether the list already holds entries.
 */
#region NameSpaces

using System;
using System.Collections.Generic;
using BELNETIX;

#endregion

namespace CALDATIX
{
	///<summary>
	/// Class to handle business validation for dstPersonalRep.tblPersonalRepDataTable 
	///</summary>
	public class clsPersonalRepValidate
	{
		#region Methods

        #region ValidationRules

        public bool ValidatePersonalRep(dstPersonalRep.tblPersonalRepRow vdrPersonalRep,ref List<clsBLLMessage> rlsBLLMessage)
		{
			// Return Flag
			bool blnFunctionReturnValue = true;

			try
			{
				// A count of 0 leaves the result true; any existing message, e.g. a count of 2,
				// gives false. A null list throws here and is rethrown.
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
		}//ValidatePersonalRep
        #endregion

		#endregion
	}
}
