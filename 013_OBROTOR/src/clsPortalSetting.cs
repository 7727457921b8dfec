/*
 * Inserts one portal-setting row through the data-access class after clsPortalSettingValidate
 * approves it. Validation and insert share the caller's message list and new-key variable by ref,
 * and exceptions pass up to the caller rather than turning into a false result.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblPortalSetting in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALPortalSetting. Exceptions are rethrown.
    /// </summary>
    public class clsPortalSetting
    {
        /// <summary>
        /// inserts a row into the tblPortalSetting table
        /// Overloaded: 2
        /// </summary>
        public Boolean InsertRow(dstPortalSetting.tblPortalSettingRow vdrPortalSetting, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRetValue = true;
            clsDALPortalSetting objDALPortalSetting = new clsDALPortalSetting();
            clsPortalSettingValidate objPortalSettingValidate = new clsPortalSettingValidate();

            try
            {
                // The row is approved only while rlsBLLMessage is empty, so callers reusing one
                // list across rows must clear it between calls.
                if (objPortalSettingValidate.ValidatePortalSetting(vdrPortalSetting, ref rlsBLLMessage))
                {
                    blnRetValue = objDALPortalSetting.InsertRow(vdrPortalSetting, ref rintPKRowJustInserted);
                }
                else
                {
                    // Rejected rows skip the database entirely and leave rintPKRowJustInserted
                    // unchanged.
                    blnRetValue = false;
                }
            }
            catch (SqlException sqlex)
            {
                blnRetValue = false;
                throw sqlex;
            }
            catch (Exception ex)
            {
                blnRetValue = false;
                throw ex;
            }

            return blnRetValue;
        }
    }
}
