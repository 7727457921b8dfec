/*
 * Inserts one tblActivityDetail row after clsActivityDetailValidate approves it, and passes the
 * caller's rlsBLLError list to the validator by reference. The DAL's boolean result is returned
 * unchanged, a rejected row yields false without a database call, and exceptions from either step
 * are rethrown.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblActivityDetail in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALActivityDetail. Exceptions are rethrown.
    /// </summary>
    public class clsActivityDetail
    {
        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnReturn = true;
            var dalActivityDetail = new clsDALActivityDetail();
            var vldActivityDetail = new clsActivityDetailValidate();
            try
            {
                if (vldActivityDetail.ValidateActivityDetail(vdrActivityDetail, ref rlsBLLError))
                {
                    // The DAL call is the only place that can set rintPKRowJustInserted here;
                    // after a rejected row, that variable keeps the value passed in.
                    blnReturn = dalActivityDetail.InsertRow(vdrActivityDetail, ref rintPKRowJustInserted);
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
    }
}
