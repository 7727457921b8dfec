/*
 * Business-layer wrapper for TempHolMaint rows that forwards each call to a new clsDALTempHolMaint
 * and returns its bool result. Inserts and updates run clsTempHolMaintValidate first and skip the
 * data layer when it fails. SaveRow decides between update and insert from lngPKTempHolMaint
 * without validating. Overloads with a connection and transaction pass them through unchanged,
 * leaving commit and rollback to the caller. Every handler rethrows, so errors reach callers as
 * exceptions rather than as false.
 */
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;
using System.Windows.Forms;
using System;



namespace CALDATIX
{
	public class clsTempHolMaint
	{

		/// <summary>
		/// Passes vintPK and the caller's table by ref to SelectRow. The outcome is the data
		/// layer's bool.
		/// </summary>
		public  bool GetTempHolMaintRow(int vintPK, ref dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
		{

			bool blnRetValue = true;

			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			try
			{

				blnRetValue = dalTempHolMaint.SelectRow(vintPK, ref rdtTempHolMaint);

			}

			catch (SqlException e)
			{

				// Rethrown immediately after this assignment, so the false set here is never
				// returned. The general Exception handler below does the same.
				blnRetValue = false;

				throw e;

			}


			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// Keyless counterpart of GetTempHolMaintRow that hands the whole table to SelectRows.
		/// </summary>
		public  bool GetTempHolMaintRows(ref dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
		{

			bool blnRetValue = true;




			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			try
			{

				blnRetValue = dalTempHolMaint.SelectRows(ref rdtTempHolMaint);

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// Single-key delete with no validation or existence check before the data-layer call.
		/// </summary>
		public  bool DeleteTempHolMaintRow(int vintPK)
		{

			bool blnRetValue = true;




			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			try
			{

				blnRetValue = dalTempHolMaint.DeleteRow(vintPK);

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}


			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// Takes no filter, so the extent of the delete rests wholly on the data layer's
		/// DeleteRows.
		/// </summary>
		public  bool DeleteTempHolMaintRows()
		{

			bool blnRetValue = true;




			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			try
			{

				blnRetValue = dalTempHolMaint.DeleteRows();

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// When ValidateTempHolMaint returns false, nothing is inserted, false is returned and
		/// rintPKRowJustInserted is left as the caller passed it.
		/// </summary>
		public  bool InsertRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;



			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			clsTempHolMaintValidate clsTempHolMaintValidate = new clsTempHolMaintValidate();

			try
			{

				if (clsTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint, ref rlsBLLMessage) == true)
				{

					// The ref key is forwarded so a newly assigned key can flow back to the
					// caller.
					blnRetValue = dalTempHolMaint.InsertRow(vdrTempHolMaint, ref rintPKRowJustInserted);

				}
				else
				{

					blnRetValue = false;


				}

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// Same as the other InsertRow, but rcnn and rtrn are forwarded so the insert runs in the
		/// caller's transaction. This method never commits or rolls back.
		/// </summary>
		public  bool InsertRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnRetValue = true;



			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			clsTempHolMaintValidate clsTempHolMaintValidate = new clsTempHolMaintValidate();

			try
			{

				if (clsTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint, ref rlsBLLMessage) == true)
				{

					blnRetValue = dalTempHolMaint.InsertRow(vdrTempHolMaint, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

				}
				else
				{

					blnRetValue = false;


				}

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// The validation gate matches InsertRow. On failure, the messages the validator added are
		/// left in rlsBLLMessage and the data layer is not called.
		/// </summary>
		public  bool UpdateRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;



			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			clsTempHolMaintValidate clsTempHolMaintValidate = new clsTempHolMaintValidate();

			try
			{

				if (clsTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint, ref rlsBLLMessage) == true)
				{

					blnRetValue = dalTempHolMaint.UpdateRow(vdrTempHolMaint);

				}
				else
				{

					blnRetValue = false;


				}

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// Transactional update, with the same validation gate and the connection and transaction
		/// handed to the data layer.
		/// </summary>
		public  bool UpdateRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnRetValue = true;



			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			clsTempHolMaintValidate clsTempHolMaintValidate = new clsTempHolMaintValidate();

			try
			{

				if (clsTempHolMaintValidate.ValidateTempHolMaint(vdrTempHolMaint, ref rlsBLLMessage) == true)
				{

					blnRetValue = dalTempHolMaint.UpdateRow(vdrTempHolMaint, ref rcnn, ref rtrn);

				}
				else
				{

					blnRetValue = false;


				}

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// No validator runs on this path, unlike InsertRow and UpdateRow.
		/// </summary>
		public  bool SaveRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;

			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			try
			{

				// A key of 12 is treated as an existing row and updated. A key of 0 or below
				// triggers an insert that may fill rintPKRowJustInserted.
				if (vdrTempHolMaint.lngPKTempHolMaint > 0)
				{

					blnRetValue = dalTempHolMaint.UpdateRow(vdrTempHolMaint);

				}
				else
				{

					blnRetValue = dalTempHolMaint.InsertRow(vdrTempHolMaint, ref rintPKRowJustInserted);

				}

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}

		/// <summary>
		/// Same key test as the other SaveRow, with rcnn and rtrn forwarded to whichever of
		/// UpdateRow or InsertRow is chosen.
		/// </summary>
		public  bool SaveRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnRetValue = true;

			clsDALTempHolMaint dalTempHolMaint = new clsDALTempHolMaint();

			try
			{

				if (vdrTempHolMaint.lngPKTempHolMaint > 0)
				{

					blnRetValue = dalTempHolMaint.UpdateRow(vdrTempHolMaint, ref rcnn, ref rtrn);

				}
				else
				{

					blnRetValue = dalTempHolMaint.InsertRow(vdrTempHolMaint, ref rintPKRowJustInserted, ref rcnn, ref rtrn);


				}

			}

			catch (SqlException e)
			{

				blnRetValue = false;

				throw e;

			}

			catch (Exception e)
			{


				blnRetValue = false;

				throw e;

			}

			return blnRetValue;

		}


	}



}
