/*
 * Decides whether an activity row may be written, judging only the message list handed in: an
 * empty list gives true and a list that already holds entries gives false. A null list makes Count
 * throw, and that exception reaches the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsActivityValidate
    {
        #region Methods
        public bool ValidateActivity(dstActivity.tblActivityRow vdrActivity,
                                      ref   List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try 
            {
                // Messages left in the list from an earlier row also make this row fail.
                if (rlsBLLMessage.Count > 0)
                {
                    blnReturn = false;
                }             
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc; // base upper layer(s) to process exception
            }
            return blnReturn;
        }
        #endregion Methods    

    }
}
