using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
	/// <summary>
	/// Validation for clsAccountDB class.
	/// </summary>
	public class clsAccountDBValidate
	{
		/// <summary>
		/// The row itself is not inspected; the result depends only on whether the list already
		/// holds messages, so messages from earlier steps also make it fail.
		/// </summary>
		public bool ValidateAccountDB(dstAccountDB.tblAccountDBRow vdrAccountDB, ref List<clsBLLMessage> rlsBLLMessage)
		{
			// An empty list gives true, and a null list throws when Count is read.
			bool blnSuccess = true;

			try
			{
				//If there are any messages in list, then the row is invalid
				if (rlsBLLMessage.Count > 0)
				{
					blnSuccess = false;
				}
				
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
	}
}
