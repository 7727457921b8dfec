using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    /// <summary>
    /// Business rules for bank account records. The method makes its own data-layer object and
    /// passes database and other errors back to the caller.
    /// </summary>
    public class clsBankAccount
    {
        /// <summary>
        /// Chooses by key: a key above 0 updates, and 0 or a negative key inserts. This path skips
        /// ValidateBankAccount, so rlsBLLMessage is never filled here.
        /// </summary>
        public bool SaveRow(dstBankAccount.tblBankAccountRow vdrBankAccount, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnResult = true;
            clsDALBankAccount oclsBankAccount = new clsDALBankAccount();
            try
            {
                if (vdrBankAccount.lngPKBankAccount > 0)
                {
                    lblnResult = oclsBankAccount.UpdateRow(vdrBankAccount);
                }
                else
                {
                    lblnResult = oclsBankAccount.InsertRow(vdrBankAccount, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                lblnResult = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblnResult = false;
                throw exc;
            }
            return lblnResult;
        }
    }
}
