/*
 * Judges a section-activity row ready for insert by the message list alone, without reading the
 * row's values. An empty list gives true, and a list with one or more messages gives false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
    #region Validate Object
    public class clsSectionActivityValidate
    {
        /// <summary>
        /// Validates a single row from the tblSectionActivity table.
        /// </summary>
        /// <param name="vdrSectionActivity">Single row from the dtSectionActivity typed DataTable.</param>
        /// <returns>bool</returns>
        public bool ValidateSectionActivity(QUAVOLIX.Datasets.Standard.dstSectionActivity.tblSectionActivityRow vdrSectionActivity,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetValue = true;

            try
            {
                // For example, a list holding two messages from a previous check yields false,
                // while a null list throws NullReferenceException, which is rethrown.
                if (rlsBLLMessage.Count > 0) {blnRetValue = false;}
            }
            catch (SqlException SQLexc)
            {
                blnRetValue = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRetValue = false;
                throw exc;
            }

            return blnRetValue;
        }
    }
    #endregion
}
