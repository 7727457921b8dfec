/*
 * Decides whether a pension fund row may be written, reporting through the caller's message list.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;




namespace CALDATIX {
    public class clsPensionFundValidate {
        public bool ValidatePensionFund(BELNETIX.dstPensionFund.tblPensionFundRow vdrPensionFund, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            try {
                // True only for an empty list; with Count 2, for example, it returns false, and a
                // null list throws, which is rethrown.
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
