/*
 * Business-layer wrapper for registration rows. Each method creates a new clsDALRegistration and
 * returns its bool result. Reads and deletes work by primary key or over all rows and fill or
 * clear through the DAL. InsertRow and UpdateRow run clsRegistrationValidate first and write only
 * on success, while SaveRow chooses insert or update from lngPKRegistration. The overloads with a
 * SqlConnection and SqlTransaction run the write inside the caller's transaction, and any
 * exception is rethrown.
 */
using System;
using BELNETIX;
using System.Data.SqlClient;	

namespace CALDATIX

{
	public class clsRegistration
	{
		/// <summary>
		/// Fills rdtRegistration with the row keyed by vintPK through SelectRow; the table goes by
		/// ref, so the caller sees whatever instance the DAL leaves.
		/// </summary>
		public bool GetRegistrationRow(int vintPK, ref dstRegistration.tblRegistrationDataTable rdtRegistration)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				lblnReturnValue = lobjRegistration.SelectRow(vintPK, ref rdtRegistration);
			}
			catch (SqlException sex)
			{
				// Errors surface as rethrown exceptions; the false assigned here is never
				// returned, because the throw exits first.
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Loads all registration rows through SelectRows into the caller's table.
		/// </summary>
		public bool GetRegistrationRows(ref dstRegistration.tblRegistrationDataTable rdtRegistration)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				lblnReturnValue = lobjRegistration.SelectRows(ref rdtRegistration);
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Deletes the row keyed by vintPK with no validation or existence check in this layer.
		/// </summary>
		public bool DeleteRegistrationRow(int vintPK)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				lblnReturnValue = lobjRegistration.DeleteRow(vintPK);
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Calls DeleteRows with no filter, and this layer asks for no confirmation first.
		/// </summary>
		public bool DeleteRegistrationRows()
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				lblnReturnValue = lobjRegistration.DeleteRows();
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Validates the row and then inserts it on the DAL's own connection; rintPKRowJustInserted
		/// reaches the DAL only when validation passes.
		/// </summary>
		public bool InsertRow(
			                           dstRegistration.tblRegistrationRow vdrRegistration, 
			                           ref int rintPKRowJustInserted, 
			                           ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				clsRegistrationValidate lobjValidate = new clsRegistrationValidate();
				// rlsBLLMessage goes by ref, so the validator sees entries the caller already
				// added, and those entries affect its answer.
				if (lobjValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
				{
					lblnReturnValue = lobjRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted);
				}
				else
				{
					// A false from validation skips the database call, and the caller gets the
					// same false a failed insert would give.
					lblnReturnValue = false;
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Same validate-then-insert, but on the caller's SqlConnection and SqlTransaction, which
		/// this method neither opens, commits nor rolls back.
		/// </summary>
		public bool InsertRow(
			                           dstRegistration.tblRegistrationRow vdrRegistration, 
			                           ref int rintPKRowJustInserted, 
			                            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,    
			                            ref SqlConnection rcnn, 
			                            ref SqlTransaction rtrn)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				clsRegistrationValidate lobjValidate = new clsRegistrationValidate();
				if (lobjValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
				{
					lblnReturnValue = lobjRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					lblnReturnValue = false;
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}
		/// <summary>
		/// Validates the row and then calls UpdateRow; if validation fails, nothing is written and
		/// the method returns false.
		/// </summary>
		public bool UpdateRow(dstRegistration.tblRegistrationRow vdrRegistration, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				clsRegistrationValidate lobjValidate = new clsRegistrationValidate();
				if (lobjValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
				{
					lblnReturnValue = lobjRegistration.UpdateRow(vdrRegistration);
				}
				else
				{
					lblnReturnValue = false;
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Transactional update that passes the caller's connection and transaction through to the
		/// DAL after validation succeeds.
		/// </summary>
		public bool UpdateRow(
			                           dstRegistration.tblRegistrationRow vdrRegistration, 
			                           ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				clsRegistrationValidate lobjValidate = new clsRegistrationValidate();
				if (lobjValidate.ValidateRegistration(vdrRegistration, ref rlsBLLMessage))
				{
					lblnReturnValue = lobjRegistration.UpdateRow(vdrRegistration, ref rcnn, ref rtrn);
				}
				else
				{
					lblnReturnValue = false;
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}

		/// <summary>
		/// Works as an upsert on lngPKRegistration: above zero updates the row and zero or below
		/// inserts it. For example, 7 updates registration 7, while 0 inserts a row and passes
		/// rintPKRowJustInserted to the DAL.
		/// </summary>
		public bool SaveRow(
			                           dstRegistration.tblRegistrationRow vdrRegistration, 
			                           ref int rintPKRowJustInserted, 
			                            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				// This path calls the DAL directly, so clsRegistrationValidate runs on neither
				// branch.
				if (vdrRegistration.lngPKRegistration > 0)
				{
					lblnReturnValue = lobjRegistration.UpdateRow(vdrRegistration);	
				}
				else
				{
					// Only the insert branch passes rintPKRowJustInserted; after an update, the
					// caller's variable keeps its earlier value.
					lblnReturnValue = lobjRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted);	
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}	

		/// <summary>
		/// Transactional upsert; the same key test chooses between the DAL's transactional
		/// UpdateRow and InsertRow.
		/// </summary>
		public bool SaveRow(
			                           dstRegistration.tblRegistrationRow vdrRegistration, 
			                           ref int rintPKRowJustInserted, 
			                            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage,
			                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALRegistration lobjRegistration = new clsDALRegistration();
				if (vdrRegistration.lngPKRegistration > 0)
				{
					lblnReturnValue = lobjRegistration.UpdateRow(vdrRegistration, ref rcnn, ref rtrn);	
				}
				else
				{
					lblnReturnValue = lobjRegistration.InsertRow(vdrRegistration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);	
				}
			}
			catch (SqlException sex)
			{
				lblnReturnValue = false;
				throw sex;
			}
			catch (Exception ex)
			{
				lblnReturnValue = false;
				throw ex;
			}

			return (lblnReturnValue);
		}		
	}
}
