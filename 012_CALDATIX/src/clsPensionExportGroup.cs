/*
 * Business-layer wrapper for the PensionExportGroup table. Each public method creates a fresh
 * clsDALPensionExportGroup, forwards its arguments and returns the DAL's bool, so no state is kept
 * between calls. InsertRow and UpdateRow first pass the row to clsPensionExportGroupValidate and
 * reach the DAL only when it returns true; any messages are gathered in the caller's list. SaveRow
 * picks update or insert from the row's key. Overloads that take a SqlConnection and
 * SqlTransaction pass both through so the work runs on the caller's connection and transaction.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
	/// <summary>
	/// This is the BLL class for the table tblPensionExportGroup
	/// </summary>
	public class clsPensionExportGroup
	{
 
		/// <summary>
		/// Loads the row whose key is vintPK into the caller's typed table. The table is a ref
		/// argument, so the DAL may fill it in place or hand back a new instance.
		/// </summary>
		public bool GetPensionExportGroupRow(int vintPK, ref dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			try
			{
				blnRtn = objDALPensionExportGroup.SelectRow(vintPK, ref rdtPensionExportGroup);
			}
			catch (SqlException sqlex)
			{
				// Errors are rethrown rather than swallowed, so a caller must catch them and
				// cannot rely on a false result to signal a database failure.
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
		/// Loads every row through the DAL's SelectRows; no filter is passed.
		/// </summary>
		public bool GetPensionExportGroupRows(ref dstPensionExportGroup.tblPensionExportGroupDataTable rdtPensionExportGroup)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			try
			{	
				blnRtn = objDALPensionExportGroup.SelectRows(ref rdtPensionExportGroup);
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
		/// Deletes the single row keyed by vintPK and returns the DAL's outcome.
		/// </summary>
		public bool DeletePensionExportGroupRow(int vintPK)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			try
			{
				blnRtn = objDALPensionExportGroup.DeleteRow(vintPK);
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
		/// DeleteRows receives no key or filter from here, so the data layer alone decides which
		/// rows are removed.
		/// </summary>
		public bool DeletePensionExportGroupRows()
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			try
			{
				blnRtn = objDALPensionExportGroup.DeleteRows();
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
		/// Validation gates the insert. When ValidatePensionExportGroup returns false, the DAL is
		/// never called and the method returns false. Any messages the validator added stay in
		/// rlsBLLMessage, because the list is shared by reference.
		/// </summary>
		public bool InsertRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			clsPensionExportGroupValidate objPensionExportGroupValidate = new clsPensionExportGroupValidate();
			try
			{
                if (objPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage))
                { blnRtn = objDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted); }
                else
                { blnRtn = false; }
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
		/// Same gate as the insert above, but rcnn and rtrn are handed to the DAL for the insert.
		/// This method neither commits, rolls back nor closes them, so that stays with the caller.
		/// </summary>
		public bool InsertRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			clsPensionExportGroupValidate objPensionExportGroupValidate = new clsPensionExportGroupValidate();
			try
			{
                if (objPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage))
                { blnRtn = objDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted, ref rcnn,ref rtrn); }
                else
                { blnRtn = false; }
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
		/// Validates the row, then updates it using the key carried in the row; a rejected row
		/// skips the DAL call.
		/// </summary>
		public bool UpdateRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			clsPensionExportGroupValidate objPensionExportGroupValidate = new clsPensionExportGroupValidate();
			try
			{

                if (objPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage))
                { blnRtn = objDALPensionExportGroup.UpdateRow(vdrPensionExportGroup); }
                else
                { blnRtn = false; }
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
		/// Transactional form of UpdateRow; the caller owns rcnn and rtrn.
		/// </summary>
		public bool UpdateRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			clsPensionExportGroupValidate objPensionExportGroupValidate = new clsPensionExportGroupValidate();
			try
			{

                if (objPensionExportGroupValidate.ValidatePensionExportGroup(vdrPensionExportGroup, ref rlsBLLMessage))
                { blnRtn = objDALPensionExportGroup.UpdateRow(vdrPensionExportGroup, ref rcnn, ref rtrn); }
                else
                { blnRtn = false; }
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
        /// Chooses the operation from the row's key and calls the DAL directly; rlsBLLMessage is
        /// accepted but not passed on.
        /// </summary>
        public bool SaveRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			try
			{
                // A positive key means an existing row: key 42 updates row 42, while 0 or any
                // negative key inserts. Only the insert branch passes rintPKRowJustInserted on, so
                // after an update it still holds the caller's value.
                if (vdrPensionExportGroup.lngPKPensionExportGroup > 0)
                { blnRtn = objDALPensionExportGroup.UpdateRow(vdrPensionExportGroup); }
                else
                { blnRtn = objDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted); }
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
		/// Same key-based choice as the SaveRow above, with both branches given the caller's
		/// connection and transaction.
		/// </summary>
		public bool SaveRow(dstPensionExportGroup.tblPensionExportGroupRow vdrPensionExportGroup, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRtn = true;
			clsDALPensionExportGroup objDALPensionExportGroup = new clsDALPensionExportGroup();
			try
			{
                if (vdrPensionExportGroup.lngPKPensionExportGroup > 0)
                { blnRtn = objDALPensionExportGroup.UpdateRow(vdrPensionExportGroup,ref rcnn,ref rtrn); }
                else
                { blnRtn = objDALPensionExportGroup.InsertRow(vdrPensionExportGroup, ref rintPKRowJustInserted, ref rcnn,ref rtrn); }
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
