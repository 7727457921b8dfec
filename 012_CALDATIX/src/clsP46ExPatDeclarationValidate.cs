/*
 * Validation step for tblP46ExPatDeclarationRow records that decides pass or fail from the state
 * of the caller's message list.
 */
using System.Collections.Generic;
using System;
using System.Data.SqlClient;
using BELNETIX;
using DraleRix;

namespace CALDATIX
{
    public class clsP46ExPatDeclarationValidate
    {
        #region Public Functions
        public bool ValidateP46ExPatDeclaration(dstP46ExPatDeclaration.tblP46ExPatDeclarationRow vdrP46ExPatDeclaration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool dblnReturn = true;

            try
            {
                // Fails whenever rlsBLLMessage already holds a message: an empty list gives true,
                // a list with one entry gives false. A null list throws NullReferenceException,
                // which the general catch rethrows.
                if(rlsBLLMessage.Count > 0)
                {
					dblnReturn = false;
				}
            }
            catch (SqlException SQLex)
            {
                dblnReturn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                dblnReturn = false;
                throw ex;
            }
            return dblnReturn;
        }
        #endregion Public Functions 
    }
}
