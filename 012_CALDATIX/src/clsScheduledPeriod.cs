/*
 * Business-layer wrapper for scheduled period rows. Each public method creates its own
 * clsDALScheduledPeriod, forwards the call and returns that object's bool result, so no state is
 * kept between calls. The insert and update methods first pass the row to
 * clsScheduledPeriodValidate and reach the data layer only when it returns true; any messages it
 * adds stay in the caller's list. SaveRow chooses insert or update from the primary key and runs
 * no validation. The overloads that take a connection and transaction pass both to the data layer
 * as given, so the caller owns the transaction's commit or rollback.
 */
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;
using System.Windows.Forms;
using System;



namespace CALDATIX
{
	public class clsScheduledPeriod
	{

		/// <summary>
		/// Passes vintPK and the caller's table by ref to SelectRow. The bool returned is whatever
		/// the data layer reports.
		/// </summary>
		public  bool GetScheduledPeriodRow(int vintPK, ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
		{

			bool blnRetValue = true;

			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				blnRetValue = dalScheduledPeriod.SelectRow(vintPK, ref rdtScheduledPeriod);

			}

			catch (SqlException e)
			{

				// The exception is rethrown straight after this assignment, so this false never
				// reaches the caller. A database error shows up as an exception, not as a false
				// return, and the Exception handler below behaves the same way.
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
		/// Same pattern as GetScheduledPeriodRow but with no key: the whole table is handed to
		/// SelectRows.
		/// </summary>
		public  bool GetScheduledPeriodRows(ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
		{

			bool blnRetValue = true;




			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				blnRetValue = dalScheduledPeriod.SelectRows(ref rdtScheduledPeriod);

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
		/// Deletes by key through the data layer, with no validation or existence check before the
		/// call.
		/// </summary>
		public  bool DeleteScheduledPeriodRow(int vintPK)
		{

			bool blnRetValue = true;




			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				blnRetValue = dalScheduledPeriod.DeleteRow(vintPK);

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
		/// No argument narrows this call, so how much is removed is decided entirely by the data
		/// layer's DeleteRows.
		/// </summary>
		public  bool DeleteScheduledPeriodRows()
		{

			bool blnRetValue = true;




			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				blnRetValue = dalScheduledPeriod.DeleteRows();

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
		/// Validation gates the insert. When ValidateScheduledPeriod returns false, the data layer
		/// is not called, false is returned and rintPKRowJustInserted keeps the caller's value.
		/// </summary>
		public  bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;



			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			clsScheduledPeriodValidate clsScheduledPeriodValidate = new clsScheduledPeriodValidate();

			try
			{

				if (clsScheduledPeriodValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage) == true)
				{

					// rintPKRowJustInserted is passed on by ref, the only route by which a newly
					// assigned key can come back to the caller.
					blnRetValue = dalScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted);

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
		/// Same steps as the other InsertRow, but the connection and transaction are forwarded so
		/// the insert can run inside work the caller has already opened. Nothing here commits or
		/// rolls back.
		/// </summary>
		public  bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnRetValue = true;



			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			clsScheduledPeriodValidate clsScheduledPeriodValidate = new clsScheduledPeriodValidate();

			try
			{

				if (clsScheduledPeriodValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage) == true)
				{

					blnRetValue = dalScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);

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
		/// Validates before updating, as InsertRow does. A failed validation returns false with
		/// whatever messages the validator added, and the data layer is not called.
		/// </summary>
		public  bool UpdateRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;



			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			clsScheduledPeriodValidate clsScheduledPeriodValidate = new clsScheduledPeriodValidate();

			try
			{

				if (clsScheduledPeriodValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage) == true)
				{

					blnRetValue = dalScheduledPeriod.UpdateRow(vdrScheduledPeriod);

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
		/// Transactional form of UpdateRow: the validation gate is the same, and rcnn and rtrn go
		/// to the data layer so the update joins the caller's transaction.
		/// </summary>
		public  bool UpdateRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnRetValue = true;



			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			clsScheduledPeriodValidate clsScheduledPeriodValidate = new clsScheduledPeriodValidate();

			try
			{

				if (clsScheduledPeriodValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage) == true)
				{

					blnRetValue = dalScheduledPeriod.UpdateRow(vdrScheduledPeriod, ref rcnn, ref rtrn);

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
		/// Unlike InsertRow and UpdateRow, this path does not run clsScheduledPeriodValidate before
		/// writing.
		/// </summary>
		public  bool SaveRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;

			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				// A positive key means an existing row. A key of 7 goes to UpdateRow and leaves
				// rintPKRowJustInserted as passed, while 0 or any negative value goes to
				// InsertRow.
				if (vdrScheduledPeriod.lngPKScheduledPeriod > 0)
				{

					blnRetValue = dalScheduledPeriod.UpdateRow(vdrScheduledPeriod);

				}
				else
				{

					blnRetValue = dalScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted);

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
		/// Same key-based choice as the other SaveRow, with the connection and transaction
		/// forwarded to whichever data-layer call is made.
		/// </summary>
		public  bool SaveRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnRetValue = true;

			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				if (vdrScheduledPeriod.lngPKScheduledPeriod > 0)
				{

					blnRetValue = dalScheduledPeriod.UpdateRow(vdrScheduledPeriod, ref rcnn, ref rtrn);

				}
				else
				{

					blnRetValue = dalScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);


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
		/// Lookup by the resource schedule foreign key rather than by this table's own key. The
		/// caller's table is passed by ref to SelectByFKResourceSchedule.
		/// </summary>
		public  bool GetRowsByFKResourceSchedule(int vintFK, ref dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
		{

			bool blnRetValue = true;




			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				blnRetValue = dalScheduledPeriod.SelectByFKResourceSchedule(vintFK, ref rdtScheduledPeriod);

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
		/// Deletes by the resource schedule foreign key in a single data-layer call, instead of one
		/// DeleteScheduledPeriodRow call per key.
		/// </summary>
		public  bool DeleteRowsByFKResourceSchedule(int vintFK)
		{

			bool blnRetValue = true;




			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			try
			{

				blnRetValue = dalScheduledPeriod.DeleteByFKResourceSchedule(vintFK);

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
