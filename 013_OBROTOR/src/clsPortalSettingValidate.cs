/*
 * Approves a portal-setting row when the shared message list is empty and rejects it when any
 * message is present; the row's columns are not inspected.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPortalSettingValidate
    {
        public bool ValidatePortalSetting(dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRtn = true;
            try
            {
                // A null list throws here, and the exception goes to the caller.
                if( rlsBLLMessage.Count > 0 )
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
