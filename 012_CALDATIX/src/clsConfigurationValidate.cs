/*
 * Validation of a configuration row rests only on the caller's message list: any message already
 * in it gives false, otherwise true. The row itself is never read.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
	public class clsConfigurationValidate
	{
        public bool ValidateConfiguration(dstConfiguration.tblConfigurationRow vdrConfiguration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // Messages added before this call count as failures. A null list throws
                // NullReferenceException, which the general catch rethrows.
                if (rlsBLLMessage.Count > 0)
                    blnReturn = false;
            }
            catch (SqlException ex)
            {
                blnReturn = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
