using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblAccountDB in the target (2016/17) database: reads all rows of tblAccountDB
    /// and inserts validated rows through QUAVOLIX.clsDALAccountDB. Exceptions are rethrown.
    /// </summary>
    public class clsAccountDB
    {
		/// <summary>
		/// BLL method to get the all the rows of the <see cref="tblAccountDB"/> Database Table in the <see cref="dstAccountDB"/> dataset via the <see cref="clsDALAccountDB.SelectRows" /> DAL method.
		/// </summary>
		/// <param name="rdtAccountDB">An output variable containing the data returned from the <see cref="clsDALAccountDB.SelectRows" /> method. See the <see cref="dstAccountDB"/> dataset for the type of the variable.</param>
		/// <returns>Returns true or false depending on if the SelectRows DAL method executed without error.</returns>
		public bool GetAccountDBRows(ref dstAccountDB.tblAccountDBDataTable rdtAccountDB)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
			
			try
			{
				// Reads every row of the table into rdtAccountDB with no filter.
				blnSuccess = objclsDALAccountDB.SelectRows(ref rdtAccountDB);
			}
			catch (System.Data.SqlClient.SqlException ex)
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

		/// <summary>
		/// BLL method to insert a new row in the <see cref="tblAccountDB" /> Database Table via the <see cref="clsDALAccountDB.InsertRow" /> DAL method via the <see cref="clsAccountDBValidate.ValidateAccountDB" /> method.
		/// </summary>
		/// <param name="vdrAccountDB">A data row holding the field data from the <see cref="tblAccountDB" /> Database Table.</param>
		/// <param name="rlsBLLMessage">A List array of the <see cref="clsBLLMessage" /> BLL class that holds failed validation messages.</param>
		/// <param name="rintPKRowJustInserted">An output variable holding the primary key of the newly added row in the <see cref="tblAccountDB" /> Database Table.</param>
		/// <returns>Returns true or false depending on if the ValidateAccountDB BLL method and the InsertRow DAL method executed without error.</returns>
		public bool InsertRow(dstAccountDB.tblAccountDBRow vdrAccountDB, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALAccountDB objclsDALAccountDB = new clsDALAccountDB();
			clsAccountDBValidate objclsAccountDBValidate = new clsAccountDBValidate();
			
			try
			{
				// Validation runs first, and the DAL insert is reached only when it returns true.
				// On failure nothing is written, the method returns false, and the reasons are
				// added to rlsBLLMessage for the caller to show.
				if(objclsAccountDBValidate.ValidateAccountDB(vdrAccountDB, ref rlsBLLMessage))
				{
					blnSuccess = objclsDALAccountDB.InsertRow(vdrAccountDB, ref rintPKRowJustInserted);
				}
				else
				{
                    // A false return here means validation failed, not a database error. Database
                    // errors are not returned as false; they leave the method as exceptions.
                    blnSuccess = false;
				}
			}
			catch (System.Data.SqlClient.SqlException ex)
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
