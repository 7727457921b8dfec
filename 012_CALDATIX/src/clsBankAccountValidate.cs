/*
 * Decides whether a bank account row may be saved, using only whether the caller's message list
 * already holds entries; any exception is rethrown.
 */
using System;
using System.Collections.Generic;
using System.Web;
using BELNETIX;
using System.Data.SqlClient;

using System.Windows.Forms;
using System .IO.Compression;
using System .Data .SqlTypes;

namespace CALDATIX
{
    public class clsBankAccountValidate
    {
        public bool ValidateBankAccount(dstBankAccount.tblBankAccountRow vdrBankAccount, ref List<clsBLLMessage> rlsBLLMessage)

        {
            bool blnRes = true;

            try
            {
                // Example: a list with two messages gives false and an empty list gives true; the
                // row's fields are never read.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRes = false;
                }


            }
            catch (SqlException SQLex)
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
