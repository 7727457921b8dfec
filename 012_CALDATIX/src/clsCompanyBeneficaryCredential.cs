/*
 * Business-layer wrapper for company, beneficiary and credential link rows. Each method builds a
 * fresh clsDALCompanyBeneficaryCredential, passes its arguments through, and returns the
 * data-access result as its own bool. Reads fill the caller's typed table by reference, either by
 * primary key, by one of three foreign keys, or for all rows; deletes use the same keys. InsertRow
 * and UpdateRow first pass the row and message list to clsCompanyBeneficaryCredentialValidate and
 * reach the database only when it returns true, while SaveRow picks insert or update from the
 * row's key. Overloads with a SqlConnection and SqlTransaction run the write on the caller's
 * connection and transaction, and no state is kept between calls.
 */
using System;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
	public class clsCompanyBeneficaryCredential
	{
		/// <summary>
		/// Fills rdtCompanyBeneficaryCredential with the row keyed by vintPK through the DAL's
		/// SelectRow and returns that call's bool unchanged.
		/// </summary>
		public bool GetCompanyBeneficaryCredentialRow(int vintPK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.SelectRow(vintPK, ref rdtCompanyBeneficaryCredential);
			}
			catch (SqlException sex)
			{
				// Errors reach the caller as exceptions, not as a false return, because the throw
				// leaves the method before the return statement runs.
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
		/// Loads all rows through SelectRows; the table goes by ref, so the DAL can fill the
		/// caller's instance or replace it with a new one.
		/// </summary>
		public bool GetCompanyBeneficaryCredentialRows(ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.SelectRows(ref rdtCompanyBeneficaryCredential);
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
		/// Deletes the row keyed by vintPK; this layer does no validation or existence check, so
		/// the result is whatever DeleteRow reports.
		/// </summary>
		public bool DeleteCompanyBeneficaryCredentialRow(int vintPK)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.DeleteRow(vintPK);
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
		/// Calls DeleteRows with no key or filter, and this layer asks for no confirmation first.
		/// </summary>
		public bool DeleteCompanyBeneficaryCredentialRows()
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.DeleteRows();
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
		/// Runs validation and then the insert on the DAL's own connection; rintPKRowJustInserted
		/// is handed to the DAL only when validation passes, and otherwise it keeps the caller's
		/// value.
		/// </summary>
		public bool InsertRow(
			                           dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
			                           ref int rintPKRowJustInserted, 
			                           ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				clsCompanyBeneficaryCredentialValidate lobjValidate = new clsCompanyBeneficaryCredentialValidate();
				// The message list goes to the validator by ref, so entries present before the
				// call are visible to it, and any change it makes stays with the caller.
				if (lobjValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLError))
				{
					lblnReturnValue = lobjCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted);
				}
				else
				{
					// A validation failure returns false without touching the database, so a false
					// result alone does not show whether validation or the DAL refused the row.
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
		/// Works like the insert above but on the caller's SqlConnection and SqlTransaction; this
		/// method neither opens, commits nor rolls them back.
		/// </summary>
		public bool InsertRow(
			                           dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
			                           ref int rintPKRowJustInserted, 
			                            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError,    
			                            ref SqlConnection rcnn, 
			                            ref SqlTransaction rtrn)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				clsCompanyBeneficaryCredentialValidate lobjValidate = new clsCompanyBeneficaryCredentialValidate();
				if (lobjValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLError))
				{
					// Both handles are passed by ref, so if the DAL reassigns either one, the
					// caller's variables see the new object.
					lblnReturnValue = lobjCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// Validates the row and then calls the DAL's UpdateRow; if validation fails, nothing is
		/// written and the method returns false.
		/// </summary>
		public bool UpdateRow(dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				clsCompanyBeneficaryCredentialValidate lobjValidate = new clsCompanyBeneficaryCredentialValidate();
				if (lobjValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLError))
				{
					lblnReturnValue = lobjCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential);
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
		/// Transactional update: the row is validated first, then UpdateRow runs with the caller's
		/// connection and transaction, which this class passes through without changing.
		/// </summary>
		public bool UpdateRow(
			                           dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
			                           ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError,
			                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				clsCompanyBeneficaryCredentialValidate lobjValidate = new clsCompanyBeneficaryCredentialValidate();
				if (lobjValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLError))
				{
					lblnReturnValue = lobjCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential, ref rcnn, ref rtrn);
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
		/// Works as an upsert keyed on lngPKCompanyBeneficaryCredential: a value above zero updates
		/// the row and zero or below inserts it. For example, 42 updates that row and leaves
		/// rintPKRowJustInserted as it was, while 0 inserts a new row.
		/// </summary>
		public bool SaveRow(
			                           dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
			                           ref int rintPKRowJustInserted, 
			                            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				// This path calls the DAL directly, so clsCompanyBeneficaryCredentialValidate runs
				// before neither write.
				if (vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential > 0)
				{
					lblnReturnValue = lobjCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential);	
				}
				else
				{
					// Only this branch passes rintPKRowJustInserted, so after an update the
					// caller's variable keeps its earlier value.
					lblnReturnValue = lobjCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted);	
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
		/// Transactional form of the upsert; the same key test chooses between the DAL's
		/// transactional UpdateRow and InsertRow.
		/// </summary>
		public bool SaveRow(
			                           dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential, 
			                           ref int rintPKRowJustInserted, 
			                            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLError,
			                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				if (vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential > 0)
				{
					lblnReturnValue = lobjCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential, ref rcnn, ref rtrn);	
				}
				else
				{
					lblnReturnValue = lobjCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);	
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
		/// Fills the table through SelectByFKCompany with rows whose company foreign key is vintFK;
		/// an unmatched key is handled by the DAL, not here.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.SelectByFKCompany(vintFK, ref rdtCompanyBeneficaryCredential);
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
		/// Same lookup, keyed on the beneficiary foreign key through SelectByFKBeneficiary.
		/// </summary>
		public bool GetRowsByFKBeneficiary(int vintFK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.SelectByFKBeneficiary(vintFK, ref rdtCompanyBeneficaryCredential);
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
		/// Same lookup, keyed on the credential foreign key through SelectByFKCredential.
		/// </summary>
		public bool GetRowsByFKCredential(int vintFK, ref dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.SelectByFKCredential(vintFK, ref rdtCompanyBeneficaryCredential);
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
		/// Passes vintFK to DeleteByFKCompany in one call; this layer checks neither that the key
		/// exists nor how many rows were removed.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.DeleteByFKCompany(vintFK);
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
		/// Same bulk delete, keyed on the beneficiary foreign key.
		/// </summary>
		public bool DeleteRowsByFKBeneficiary(int vintFK)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.DeleteByFKBeneficiary(vintFK);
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
		/// Same bulk delete, keyed on the credential foreign key.
		/// </summary>
		public bool DeleteRowsByFKCredential(int vintFK)
		{
			bool lblnReturnValue = true;
			try
			{
				clsDALCompanyBeneficaryCredential lobjCompanyBeneficaryCredential = new clsDALCompanyBeneficaryCredential();
				lblnReturnValue = lobjCompanyBeneficaryCredential.DeleteByFKCredential(vintFK);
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
