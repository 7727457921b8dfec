/*
 * Decides whether a title lookup row may be written, reporting through the caller's message list.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;




namespace CALDATIX {
    public class clsLUTitleValidate {
        public bool ValidateLUTitle(BELNETIX.dstLUTitle.tblLUTitleRow vdrLUTitle, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            try {
                // Any message already in the list makes the result false; an empty list gives
                // true, and a null list throws, which is rethrown.
                if (rlsBLLMessage.Count > 0) {
                    blnReturn = false;
                }
            } catch (System.Data.SqlClient.SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }
            return blnReturn;
        }
    }
}
