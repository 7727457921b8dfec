/*
 * Business-layer wrapper over clsDALPensionSyncSubmissionCompanyLink for link rows that carry a
 * company foreign key and a pension sync transaction foreign key. Each method creates its own
 * data-access object, forwards to the matching select, delete, insert or update, and hands back
 * the boolean result, rethrowing any exception. InsertRow and UpdateRow first run
 * clsPensionSyncSubmissionCompanyLinkValidate, which records problems in the caller's message
 * list, and skip the database when validation fails. The SaveRow overloads pick update or insert
 * by whether the key is positive. The overloads taking a SqlConnection and SqlTransaction let the
 * write join the caller's transaction.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix.Generic;

namespace CALDATIX
{
	public class clsPensionSyncSubmissionCompanyLink
	{
		/// <summary>
		/// Fills the caller's table with the link row keyed by vintPK; the boolean returned is the
		/// data layer's own.
		/// </summary>
		public bool GetPensionSyncSubmissionCompanyLinkRow(int vintPK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

			try
			{
				// A false here comes only from the data layer; the catch blocks rethrow instead of
				// returning.
				blnReturn =	dalPensionSyncSubmissionCompanyLink.SelectRow(vintPK, ref rdtPensionSyncSubmissionCompanyLink);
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

		/// <summary>
		/// Loads all link rows into rdtPensionSyncSubmissionCompanyLink.
		/// </summary>
		public bool GetPensionSyncSubmissionCompanyLinkRows(ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

			try
			{
				blnReturn =	dalPensionSyncSubmissionCompanyLink.SelectRows(ref rdtPensionSyncSubmissionCompanyLink);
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

		/// <summary>
		/// Deletes one link row by its key.
		/// </summary>
		public bool DeletePensionSyncSubmissionCompanyLinkRow(int vintPK)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

			try
			{
				blnReturn =	dalPensionSyncSubmissionCompanyLink.DeleteRow(vintPK);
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

		/// <summary>
		/// DeleteRows is called with no key, so nothing here narrows what it removes.
		/// </summary>
		public bool DeletePensionSyncSubmissionCompanyLinkRows()
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();

			try
			{
				blnReturn =	dalPensionSyncSubmissionCompanyLink.DeleteRows();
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

		/// <summary>
		/// Insert with validation; rintPKRowJustInserted is set by the data layer only when the
		/// insert actually runs.
		/// </summary>
		public bool InsertRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			// The local is named after the business class but holds the validator, not another
			// clsPensionSyncSubmissionCompanyLink.
			var clsPensionSyncSubmissionCompanyLink = new clsPensionSyncSubmissionCompanyLinkValidate();
			try
			{
				// Validation messages accumulate in rlsBLLMessage; when this is false, no
				// exception is raised, so the caller should inspect that list.
				if (clsPensionSyncSubmissionCompanyLink.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted);
				}
				else
				{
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

		/// <summary>
		/// Transactional insert: the connection and transaction pass straight through, and
		/// committing or rolling back stays with the caller.
		/// </summary>
		public bool InsertRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			var clsPensionSyncSubmissionCompanyLink = new clsPensionSyncSubmissionCompanyLinkValidate();
			try
			{
				if (clsPensionSyncSubmissionCompanyLink.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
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

		/// <summary>
		/// Validates the row and then updates the row matching its key; failed validation means no
		/// update and a false result.
		/// </summary>
		public bool UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			var clsPensionSyncSubmissionCompanyLink = new clsPensionSyncSubmissionCompanyLinkValidate();
			try
			{
				if (clsPensionSyncSubmissionCompanyLink.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink);
				}
				else
				{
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

		/// <summary>
		/// Transactional update with the same validate-first rule.
		/// </summary>
		public bool UpdateRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			var clsPensionSyncSubmissionCompanyLink = new clsPensionSyncSubmissionCompanyLinkValidate();
			try
			{
				if (clsPensionSyncSubmissionCompanyLink.ValidatePensionSyncSubmissionCompanyLink(vdrPensionSyncSubmissionCompanyLink, ref rlsBLLMessage))
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink, ref rcnn, ref rtrn);
				}
				else
				{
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

		/// <summary>
		/// Upserts by key without running the validator; rlsBLLMessage is accepted but not filled
		/// here.
		/// </summary>
		public bool SaveRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			
			try
			{
				// Example: key 9 updates the existing row, while a new row with key 0 is inserted
				// and its generated key comes back through rintPKRowJustInserted.
				if (vdrPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLink > 0)
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink);
				}
				else
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted);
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

		/// <summary>
		/// Transactional upsert with the same key test and no validation.
		/// </summary>
		public bool SaveRow(dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkRow vdrPensionSyncSubmissionCompanyLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			
			try
			{
				if (vdrPensionSyncSubmissionCompanyLink.lngPKPensionSyncSubmissionCompanyLink > 0)
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.UpdateRow(vdrPensionSyncSubmissionCompanyLink, ref rcnn, ref rtrn);
				}
				else
				{
					blnReturn =	dalPensionSyncSubmissionCompanyLink.InsertRow(vdrPensionSyncSubmissionCompanyLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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

		/// <summary>
		/// Loads the link rows whose company foreign key equals vintFK.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			
			try
			{
				blnReturn =	dalPensionSyncSubmissionCompanyLink.SelectByFKCompany(vintFK, ref rdtPensionSyncSubmissionCompanyLink);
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

		/// <summary>
		/// Loads the link rows whose pension sync transaction foreign key equals vintFK.
		/// </summary>
		public bool GetRowsByFKPensionSyncTransaction(int vintFK, ref dstPensionSyncSubmissionCompanyLink.tblPensionSyncSubmissionCompanyLinkDataTable rdtPensionSyncSubmissionCompanyLink)
		{
			bool blnReturn = true;
			var dalPensionSyncSubmissionCompanyLink = new clsDALPensionSyncSubmissionCompanyLink();
			
			try
			{
				blnReturn =	dalPensionSyncSubmissionCompanyLink.SelectByFKPensionSyncTransaction(vintFK, ref rdtPensionSyncSubmissionCompanyLink);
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
