/*
 * Decides whether a customer row may be saved, judging only whether the caller's message list
 * already holds entries; exceptions are rethrown.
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
    public class clsCustomerValidate
    {
        public bool ValidateCustomer(dstCustomer.tblCustomerRow vdrCustomer, ref List<clsBLLMessage> rlsBLLMessage)

        {
            bool blnRes = true;

            try
            {
                // Example: a list with one message gives false and an empty list gives true; a
                // null list throws and is rethrown by the general catch.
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
