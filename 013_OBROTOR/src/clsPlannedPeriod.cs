/*
 * Inserts a planned-period row only after clsPlannedPeriodValidate accepts it, passing the shared
 * message list by ref so validation can read it. On acceptance the data-access insert decides the
 * result and sets the new key; otherwise nothing is written and false is returned.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblPlannedPeriod in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALPlannedPeriod. Exceptions are rethrown.
    /// </summary>
    public class clsPlannedPeriod
    {
        public bool InsertRow(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            clsDALPlannedPeriod objDAL = new clsDALPlannedPeriod();
            clsPlannedPeriodValidate objVal = new clsPlannedPeriodValidate();

            try
            {
                // Validation fails whenever rlsBLLMessage already holds messages, so the caller
                // must pass an empty list to get an insert.
                if( objVal.ValidatePlannedPeriod(vdrPlannedPeriod, ref rlsBLLMessage) )
                {
                    blnRtn = objDAL.InsertRow(vdrPlannedPeriod, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRtn = false;
                }
            }
            catch ( System.Data.SqlClient.SqlException e )
            {
                blnRtn = false;
                throw e;
            }
            catch ( Exception e )
            {
                blnRtn = false;
                throw e;
            }
            return blnRtn;
        }
    }
}
