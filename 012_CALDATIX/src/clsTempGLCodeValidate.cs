/*
 * Validation hook for temporary GL-code rows. It returns false when rlsBLLMessage already holds
 * any message and true otherwise, without reading the row. A null list throws, and the exception
 * is rethrown.
 */
using System;
using System.Collections.Generic;

namespace CALDATIX
{
	public class clsTempGLCodeValidate
	{

		public Boolean ValidateTempGLCode(BELNETIX.dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref List<clsBLLMessage> rlsBLLMessage)
		{
            Boolean booReturn = true;
			try
			{

                if (rlsBLLMessage.Count > 0)
                {
                    booReturn = false;
                }
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				booReturn = false;
				throw ex;
			}
			catch (Exception ex)
			{
				booReturn = false;
				throw ex;
			}

			return booReturn;
		}
    }
}
