using System;
using System.Collections.Generic;
using System.Linq;
using BELNETIX;

namespace CALDATIX
{   
	/// <summary>
	/// Custom Validation methods for the <see cref="clsTempTaxCodeUplift"/> BLL class.
	/// </summary>
	public class clsTempTaxCodeUpliftValidate
	{
		/// <summary>
		/// Custom Validate method that allows complex, extra BLL validation (including in the data type and null validations in the <see cref="dstTempTaxCodeUplift.tblTempTaxCodeUplift"/> table) that is not possible in the dataset.
		/// </summary>
		/// <param name="vdrTempTaxCodeUplift">Data row of type(<see cref="dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow"/>) containing the data row to validate.</param>
		/// <param name="rlsBLLMessage">An output variable containing a list of the error messages from the validation, if any.</param>
		/// <returns>Returns true if no errors occured, or false if some did (check the <see cref="rlsBLLMessage"/> output variable for the messages).</returns>
		public bool ValidateTempTaxCodeUplift(dstTempTaxCodeUplift.tblTempTaxCodeUpliftRow vdrTempTaxCodeUplift, ref List<clsBLLMessage> rlsBLLMessage)
        {
			// The result starts as true and turns false only when messages are already present, so
			// an empty list means the row passes.
			bool blnSucces = true;

			try
			{
                // No field rules are checked here. The result depends only on whether
                // rlsBLLMessage already holds messages when it is passed in. A null list throws
                // NullReferenceException, which the general catch rethrows to the caller.
                if (rlsBLLMessage.Count > 0)
                {
                    blnSucces = false;
                }   
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// Nothing inside the try touches the database, so this SqlException branch does
				// not trigger on the current code.
				blnSucces = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSucces = false;
				throw ex;
			}
		
			return blnSucces;
		}
	}
}
