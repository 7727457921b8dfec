/*
 * Inserts one section-activity row after clsSectionActivityValidate judges it by the caller's
 * message list. Only an approved row reaches clsDALSectionActivity, whose result and new primary
 * key return to the caller through the return value and the ref argument.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblSectionActivity in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALSectionActivity. Exceptions are rethrown.
    /// </summary>
    public class clsSectionActivity
    {
        public bool InsertRow(
            dstSectionActivity.tblSectionActivityRow vdrSectionActivity,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccess = true;
            clsDALSectionActivity objDALSectionActivity = new clsDALSectionActivity();
            clsSectionActivityValidate objSectionActivityValidate = new clsSectionActivityValidate();

            try
            {
                // A non-empty rlsBLLMessage fails validation, so the insert is skipped and false
                // is returned without touching the database.
                if (objSectionActivityValidate.ValidateSectionActivity(vdrSectionActivity, ref rlsBLLMessage))
                {
                    // flgSuccess takes the data-access result, so false here means the insert
                    // itself reported failure.
                    flgSuccess = objDALSectionActivity.InsertRow(vdrSectionActivity, ref rintPKRowJustInserted);
                }
                else { flgSuccess = false; }
            }
            catch (SqlException sqlError)
            {
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                flgSuccess = false;
                throw error;
            }

            return (flgSuccess);
        }
    }
}
