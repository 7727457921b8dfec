/*
 * Validates one PortalSetting row for the insert, update and save paths of clsPortalSetting. Its
 * try block holds no checks, so it returns true for every row and adds nothing to rlsBLLMessage.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace CALDATIX
{
    public class clsPortalSettingValidate
    {

        /// <summary>
        /// Validates all enties for tblPortalSetting
        /// </summary>
        public Boolean ValidatePortalSetting(BELNETIX.dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // True is the result unless a check inside the try sets it otherwise.
            Boolean blnRetValue = true;

            try
            {
            }
            catch (SqlException)
            {
                blnRetValue = false;
                throw;

            }
            catch (Exception)
            {
                blnRetValue = false;
                throw;
            }

            return blnRetValue;
        }	//end of ValidatePortalSetting

    }//end of clsPortalSettingValidate
}
