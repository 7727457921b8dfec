using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Class that provides validation on insert and update methods for table Bureau
    /// </summary>
    public class clsBureauValidate
    {
        /// <summary>
        /// The row is invalid when the message list already holds entries; a null list throws.
        /// </summary>
        public bool ValidateBureau(dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRes = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnRes = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnRes = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnRes = false;
                throw ex;
            }
            return blnRes;
        }
    }
}
