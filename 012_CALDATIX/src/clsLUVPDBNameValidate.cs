/*
 * Decides whether a LUVPDBName row may proceed using only rlsBLLMessage: a list already carrying
 * messages yields false and an empty one yields true. A null list throws NullReferenceException,
 * which the catch blocks pass on to the caller.
 */
#region Using Directives

using System;
using System.Collections.Generic;
using BELNETIX;

#endregion

// ReSharper disable RedundantVerbatimPrefix

namespace CALDATIX
{
    public class clsLUVPDBNameValidate
    {
        public bool ValidateLUVPDBName(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception e)
            {
                blnReturn = false;
                throw e;
            }

            return blnReturn;
        }
    }
}
