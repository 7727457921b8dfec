/*
 * Inserts a scheduled-period row through clsDALScheduledPeriod once clsScheduledPeriodValidate
 * approves it against the caller's message list; otherwise no database call is made.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblScheduledPeriod in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALScheduledPeriod. Exceptions are rethrown.
    /// </summary>
    public class clsScheduledPeriod
    {
		public  bool InsertRow(dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnRetValue = true;



			clsDALScheduledPeriod dalScheduledPeriod = new clsDALScheduledPeriod();

			clsScheduledPeriodValidate objScheduledPeriodValidate = new clsScheduledPeriodValidate();

			try
			{

				// Approval depends only on rlsBLLMessage being empty, so any message added before
				// this call stops the insert.
				if (objScheduledPeriodValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage) == true)
				{

					// The data-access insert's own result is returned, and this is the only step
					// that can set rintPKRowJustInserted.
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
    }
}
