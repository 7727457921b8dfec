/*
 * Passes reads, deletes, inserts and updates of tblReportDeptDivLoc rows from callers to a new
 * clsDALReportDeptDivLoc object that each method creates, so the class keeps no state between
 * calls. InsertRow and UpdateRow first run clsReportDeptDivLocValidate, which adds its messages to
 * the caller's list, and reach the data layer only when it returns true. SaveRow picks update or
 * insert from the row's key and calls no validator. The overloads that take a SqlConnection and
 * SqlTransaction hand both to the data layer, and nothing here opens, commits or rolls them back.
 * Exceptions are rethrown, so false means failed validation or a false result from the data layer.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;


namespace CALDATIX
{
	public class clsReportDeptDivLoc
	{
		/// <summary>
		/// Fills the caller's table with the row keyed by vintPK through SelectRow. The table is
		/// passed by ref, so the caller sees whatever instance the data layer leaves in it, and the
		/// flag returned is SelectRow's own.
		/// </summary>
		public bool GetReportDeptDivLocRow(int vintPK,ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.SelectRow(vintPK,ref rdtReportDeptDivLoc);
			}
			catch (SqlException sqlex)
			{
				// Errors are not turned into a false result: both handlers rethrow, so the caller
				// gets the exception itself.
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Loads the rows SelectRows returns into the caller's table; no filter is applied at this
		/// level.
		/// </summary>
		public bool GetReportDeptDivLocRows(ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.SelectRows(ref rdtReportDeptDivLoc);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Removes the row whose key is vintPK; the result is DeleteRow's flag unchanged.
		/// </summary>
		public bool DeleteReportDeptDivLocRow(int vintPK)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.DeleteRow(vintPK);
				
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}

        /// <summary>
        /// Calls DeleteRows with no key or filter, so the data layer alone decides which rows go.
        /// </summary>
        public bool DeleteReportDeptDivLocRows()
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.DeleteRows();
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Validation runs before any database work. If ValidateReportDeptDivLoc returns false, no
		/// insert is made, the method returns false and the reasons are in rlsBLLMessage. Otherwise
		/// the row goes to the data layer insert together with rintPKRowJustInserted by ref.
		/// </summary>
		public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			
			clsReportDeptDivLocValidate objclsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();
			try
			{
				if (objclsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc,ref rlsBLLMessage))
				{
					blnRtn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc,ref rintPKRowJustInserted);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Same steps as the insert above, but the data layer works on the caller's rcnn and rtrn.
		/// The row therefore becomes part of that transaction, and committing or rolling it back is
		/// left to the caller.
		/// </summary>
		public bool InsertRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			
			clsReportDeptDivLocValidate objclsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();
			try
			{
				if (objclsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc,ref rlsBLLMessage))
				{
					blnRtn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc,ref rintPKRowJustInserted,ref rcnn,ref rtrn);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Validates, then updates; a row that fails validation returns false without any call to
		/// the data layer.
		/// </summary>
		public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc,ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			
			clsReportDeptDivLocValidate objclsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();
			try
			{
				if (objclsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc,ref rlsBLLMessage))
				{
					blnRtn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Transactional form of UpdateRow: validation is the same, and the update runs on the
		/// caller's connection and transaction.
		/// </summary>
		public bool UpdateRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc,ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			
			clsReportDeptDivLocValidate objclsReportDeptDivLocValidate = new clsReportDeptDivLocValidate();
			try
			{
				if (objclsReportDeptDivLocValidate.ValidateReportDeptDivLoc(vdrReportDeptDivLoc,ref rlsBLLMessage))
				{
					blnRtn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc,ref rcnn,ref rtrn);
				}
				else
				{
					blnRtn = false;
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Chooses by key alone. A lngPKReportDeptDivLoc of 42 goes to UpdateRow, while 0 or any
		/// negative value goes to InsertRow with rintPKRowJustInserted. No validator runs on this
		/// path.
		/// </summary>
		public bool SaveRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				if(vdrReportDeptDivLoc.lngPKReportDeptDivLoc > 0)
				{
					blnRtn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc);
				}
				else
				{
					blnRtn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc,ref rintPKRowJustInserted);
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Same key test as the SaveRow above, with the update or insert run on the caller's rcnn
		/// and rtrn.
		/// </summary>
		public bool SaveRow(dstReportDeptDivLoc.tblReportDeptDivLocRow vdrReportDeptDivLoc,ref int rintPKRowJustInserted,ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				if(vdrReportDeptDivLoc.lngPKReportDeptDivLoc > 0)
				{
					blnRtn = objDALReportDeptDivLoc.UpdateRow(vdrReportDeptDivLoc,ref rcnn,ref rtrn);
				}
				else
				{
					blnRtn = objDALReportDeptDivLoc.InsertRow(vdrReportDeptDivLoc,ref rintPKRowJustInserted,ref rcnn,ref rtrn);
				}
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Fills the caller's table with the rows SelectByFKReport returns for foreign key vintFK.
		/// </summary>
		public bool GetRowsByFKReport(int vintFK,ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.SelectByFKReport(vintFK,ref rdtReportDeptDivLoc);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Same as GetRowsByFKReport, but selects through SelectByFKCompany for the given key.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK,ref dstReportDeptDivLoc.tblReportDeptDivLocDataTable rdtReportDeptDivLoc)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.SelectByFKCompany(vintFK,ref rdtReportDeptDivLoc);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Deletes through DeleteByFKReport for foreign key vintFK and returns that call's flag.
		/// </summary>
		public bool DeleteRowsByFKReport(int vintFK)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.DeleteByFKReport(vintFK);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
		/// <summary>
		/// Deletes through DeleteByFKCompany for foreign key vintFK and returns that call's flag.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnRtn = true;
			
			clsDALReportDeptDivLoc objDALReportDeptDivLoc = new clsDALReportDeptDivLoc();
			try
			{
				blnRtn = objDALReportDeptDivLoc.DeleteByFKCompany(vintFK);
			}
			catch (SqlException sqlex)
			{
				blnRtn = false;
				throw sqlex;
			}
			catch (Exception ex)
			{
				blnRtn = false;
				throw ex;
			}
			return blnRtn;
		}
	}
}
