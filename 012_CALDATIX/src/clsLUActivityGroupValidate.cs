using System;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Class that provides validation on insert and update methods for table LUActivityGroup
    /// </summary>
    public class clsLUActivityGroupValidate
    {
        /// <summary>
        /// The row is invalid when the message list already holds entries; a null list throws.
        /// </summary>
        public bool ValidateLUActivityGroup(dstLUActivityGroup.tblLUActivityGroupRow vdrLUActivityGroup, ref List<clsBLLMessage> rlsBLLMessage)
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
