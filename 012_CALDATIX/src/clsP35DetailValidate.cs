/*
 * Validation hook for tblP35Detail rows that returns true only when the caller's message list is
 * empty and rethrows any exception.
 */
namespace CALDATIX
{
	#region Using Directives
	using System;
	using System.Data.SqlClient; 	
	using System.Collections.Generic; 

	using BELNETIX;
	#endregion

	#region public class clsP35DetailValidate
	public class clsP35DetailValidate
	{	
		#region public bool ValidateP35Detail(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage)
		/// <summary>
		/// The result depends only on rlsBLLMessage.Count: an empty list gives true, and one or
		/// more messages give false. A null list throws NullReferenceException, which is rethrown
		/// to the caller.
		/// </summary>
		public bool ValidateP35Detail(dstP35Detail.tblP35DetailRow vdrP35Detail, ref List<clsBLLMessage> rlsBLLMessage)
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
