/*
 * Check for pension export field rows. The result depends only on rlsBLLMessage.Count: an empty
 * list gives true, and one or more messages already in the list give false, whatever the row
 * holds. A null list raises an exception, which is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using BELNETIX;
using CALLENEX;

namespace CALDATIX
{
    public class clsPensionExportFieldValidate
    {
        public bool ValidatePensionExportField(dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool mblnValidPensionExportField = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    mblnValidPensionExportField = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnValidPensionExportField = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnValidPensionExportField = false;
                throw ex;
            }

            return mblnValidPensionExportField;
        }
    }
}
