/*
 * Decides whether a payroll status row may be written, reporting through the caller's message
 * list.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;




namespace CALDATIX {
    public class clsLUPayrollStatusValidate {
        public bool ValidateLUPayrollStatus(BELNETIX.dstLUPayrollStatus.tblLUPayrollStatusRow vdrLUPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnReturn = true;
            try {
                // True only when the list arrives empty; a single existing message (Count 1) gives
                // false, and a null list throws, which is rethrown.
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
