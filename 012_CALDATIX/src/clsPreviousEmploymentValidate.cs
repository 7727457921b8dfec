using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;
namespace CALDATIX
{
	/// <summary>
	/// This is the Data Business class for the Validating data in PreviousEmployment .
	/// </summary>
	public class clsPreviousEmploymentValidate
	{

		/// <summary>
		/// This method Validates a row of data in the PreviousEmployment.
		/// </summary>
		/// <param name="vdrPreviousEmployment">The dataRow to validate.</param>
		/// <param name="rlsBLLMessage">The List of BLLMessage class.</param>
		/// <remarks>
		/// Validation fails when the list of BLLMessage already holds messages.
		/// </remarks>
		/// <returns>
		/// True for success or False for failure.
		/// </returns>
		public bool ValidatePreviousEmployment(dstPreviousEmployment.tblPreviousEmploymentRow vdrPreviousEmployment, ref List<clsBLLMessage> rlsBLLMessage)
		{
			Boolean bolSuccess = true;

			try
			{
				// Only messages already in the list decide the result; the row's own fields are
				// not read here, so an empty list always passes.
				if (rlsBLLMessage.Count > 0) 
				{
					bolSuccess = false;
				}
			}
			catch (SqlException SQLExcep)
			{
				bolSuccess = false;
				// Rethrowing the caught variable resets the exception's stack trace to this
				// method.
				throw SQLExcep;
			}
			catch (Exception Excep)
			{
				bolSuccess = false;
				throw Excep;
			}

		
			return bolSuccess;
		}

	}

}
