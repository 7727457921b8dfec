using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix.Generic;

namespace CALDATIX
{
	/// <summary>
	/// Validator for batch input rows. It checks no foreign keys and adds no messages of its own.
	/// </summary>
	public class clsTempBatchInputValidate
	{

		/// <summary>
		/// The result depends only on rlsBLLMessage. Any message already in the list makes this
		/// return false, so pass an empty list to validate a row on its own.
		/// </summary>
		public bool ValidateTempBatchInput(dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;


			try
			{
				// no code required for no FK

				// Are there ANY Errors?
				if (rlsBLLMessage.Count > 0)
				{
					// YES - !!!
					blnReturn = false;
				}
			}
			catch ( SqlException ex)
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
	} //end class
} //end namespace
