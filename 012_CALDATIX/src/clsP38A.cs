/*
 * Business-layer front for P38A rows, forwarding each request to a new clsDALP38A and returning
 * its boolean result. Reads fill a caller-owned typed table passed by ref, and reads and deletes
 * can target a primary key, the company foreign key, the P38ACorrelationID foreign key or no key
 * at all. Inserts and updates run clsP38AValidate first and reach the database only when it
 * passes, while SaveRow picks insert or update from the key without that step. Each write has an
 * overload that joins a caller-supplied connection and transaction, and exceptions are rethrown,
 * so callers see errors as exceptions and rejection as false.
 */
using System;
using System.Data.SqlClient;
using BELNETIX;
using System.Collections.Generic;

namespace CALDATIX
{
	public class clsP38A
	{
	#region Methods
		/// <summary>
		/// Passes the key and the caller's typed table to the data-access SelectRow; the table is
		/// filled in place and the flag is returned unchanged.
		/// </summary>
		public bool GetP38ARow(int vintPK, ref dstP38A.tblP38ADataTable rdtP38A)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.SelectRow(vintPK, ref rdtP38A);
			}

			catch(SqlException exc)
			{
				// Any exception reaches the caller, so a false result comes only from the
				// data-access or validation path.
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Reads through SelectRows, which takes no key or filter, into the caller's table.
		/// </summary>
		public bool GetP38ARows(ref dstP38A.tblP38ADataTable rdtP38A)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.SelectRows(ref rdtP38A);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes one row by primary key; nothing is validated first.
		/// </summary>
		public bool DeleteP38ARow(int vintPK)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL =
				new clsDALP38A();

			try
			{
				blnSuccess = objDAL.DeleteRow(vintPK);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}


		/// <summary>
		/// DeleteRows takes no argument, so the data-access layer alone sets what it removes.
		/// </summary>
		public bool DeleteP38ARows()
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.DeleteRows();
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		public bool InsertRow(dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();
			clsP38AValidate objValidate = new clsP38AValidate();

			try
			{
				// When validation returns false, InsertRow is skipped, false is returned and
				// rintPKRowJustInserted is left as the caller passed it.
				if (objValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
					blnSuccess = objDAL.InsertRow(vdrP38A, ref rintPKRowJustInserted);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}
		/// <summary>
		/// Transactional insert: the connection and transaction come from the caller by ref and are
		/// only passed through, so committing or rolling back remains the caller's job.
		/// </summary>
		public bool InsertRow(dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();
			clsP38AValidate objValidate = new clsP38AValidate();

			try{
				if (objValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
					blnSuccess = objDAL.InsertRow(vdrP38A, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}
		/// <summary>
		/// Validation gates the update; when it fails, the database is not touched and false is
		/// returned.
		/// </summary>
		public bool UpdateRow(dstP38A.tblP38ARow vdrP38A, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();
			clsP38AValidate objValidate = new clsP38AValidate();

			try
			{
				if (objValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
					blnSuccess = objDAL.UpdateRow(vdrP38A);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Joins the update to the caller's transaction, with the same validation gate as the
		/// update above.
		/// </summary>
		public bool UpdateRow(dstP38A.tblP38ARow vdrP38A, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();
			clsP38AValidate objValidate = new clsP38AValidate();

			try{
				if (objValidate.ValidateP38A(vdrP38A, ref rlsBLLMessage))
					blnSuccess = objDAL.UpdateRow(vdrP38A, ref rcnn, ref rtrn);

				else
					blnSuccess = false;
			}
			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		public bool SaveRow(dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			
			clsDALP38A objDAL = new clsDALP38A();


			try
			{
				// Chooses by key: lngPKP38A 7 updates the existing row, while 0 inserts and
				// reports the new key through rintPKRowJustInserted. Unlike InsertRow and
				// UpdateRow, no clsP38AValidate check runs first.
				if (vdrP38A.lngPKP38A > 0)
					blnSuccess = objDAL.UpdateRow(vdrP38A);

				else
					blnSuccess = objDAL.InsertRow(vdrP38A, ref rintPKRowJustInserted);

			}

			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Makes the same insert-or-update choice as above, on the caller's connection and
		/// transaction.
		/// </summary>
		public bool SaveRow(dstP38A.tblP38ARow vdrP38A, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			

			clsDALP38A objDAL = new clsDALP38A();

			try{
				if (vdrP38A.lngPKP38A > 0)
					blnSuccess = objDAL.UpdateRow(vdrP38A, ref rcnn, ref rtrn);

				else
					blnSuccess = objDAL.InsertRow(vdrP38A, ref rintPKRowJustInserted , ref rcnn, ref rtrn);

			}

			catch(SqlException exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;
				
				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Filters by the company foreign key through SelectByFKCompany into the caller's table.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstP38A.tblP38ADataTable rdtP38A)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.SelectByFKCompany(vintFK, ref rdtP38A);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}
		
		/// <summary>
		/// Filters by the P38ACorrelationID foreign key into the same table type.
		/// </summary>
		public bool GetRowsByFKP38ACorrelationID(int vintFK, ref dstP38A.tblP38ADataTable rdtP38A)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.SelectByFKP38ACorrelationID(vintFK, ref rdtP38A);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}
		

		/// <summary>
		/// Removes rows matching the company key through DeleteByFKCompany.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.DeleteByFKCompany(vintFK);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Removes rows matching the P38ACorrelationID key and returns the data-access flag.
		/// </summary>
		public bool DeleteRowsByFKP38ACorrelationID(int vintFK)
		{
			bool blnSuccess = true;
			clsDALP38A objDAL = new clsDALP38A();

			try
			{
				blnSuccess = objDAL.DeleteByFKP38ACorrelationID(vintFK);
			}

			catch(SqlException exc)
			{
				blnSuccess = false;

				throw exc;
			}

			catch(Exception exc)
			{
				blnSuccess = false;

				throw exc;
			}

			return blnSuccess;
		}
		
	#endregion
	}
}
