/*
 * Validation hook for tblP38A rows that returns false when the caller's message list already holds
 * a message, true otherwise, and rethrows exceptions.
 */
namespace CALDATIX
{
	#region Using Directives
	using System;
	using System.Data.SqlClient; 	
	using System.Collections.Generic; 

	using BELNETIX;
	#endregion

	#region public class clsP38AValidate
	public class clsP38AValidate
	{	
		#region public bool ValidateP38A(dstP38A.tblP38ARow vdrP38A, ref List<clsBLLMessage> rlsBLLMessage)
		/// <summary>
		/// Called with an empty list it returns true, and with two messages already in the list it
		/// returns false. The list is only read here, never added to.
		/// </summary>
		public bool ValidateP38A(dstP38A.tblP38ARow vdrP38A, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRecordValid = true;
			try
			{
				//record cannot be valid if there is atleast 1 error message
				if (rlsBLLMessage.Count > 0)
				{
					blnRecordValid = false;
				}
			}
			catch (SqlException vexSQLException)
			{
				blnRecordValid = false;
				throw vexSQLException;
			}
			catch (Exception vexException)
			{
				blnRecordValid = false;
				throw vexException;
			}
			return blnRecordValid;
		}
		#endregion
		
	}
	#endregion
}
