using System;
using System.Collections.Generic;

namespace OBROTOR
{
    /// <summary>
    /// The ActivityDetail validate contains code that validate data which relates to HMRC or business rules.
    /// All methods on this class should be marked as public.
    /// </summary>
    public class clsActivityDetailValidate
    {
        /// <summary>
        /// Fails only when the error list already holds entries from earlier checks; the row itself
        /// is not examined, and a null list throws.
        /// </summary>
        public bool ValidateActivityDetail(QUAVOLIX.Datasets.Standard.dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRtn = true;

            try
            {
                if (rlsBLLError.Count > 0)
                {
                    blnRtn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnRtn = false;
                throw e;
            }
            catch (Exception e)
            {
                blnRtn = false;
                throw e;
            }

            return blnRtn;
        }
    }
}
