/*
 * Reports by a bool whether a printer row passes validation, judged only on the caller's message
 * list; the row itself is not read.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DraleRix;
using BELNETIX;

namespace CALDATIX
{
    public class clsPrinterValidate
    {
        #region Validate

        public bool ValidatePrinter(dstPrinter.tblPrinterRow vdrPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool flgSuccess = true;

            try
            {
                // Any message already in the list, for example a Count of 1, makes the result
                // false; an empty list keeps it true.
                if (rlsBLLMessage.Count > 0) { flgSuccess = false; }
            }
            catch (SqlException sqlError)
            {
                //No Additional Info To Add To sqlError
                flgSuccess = false;
                throw sqlError;
            }
            catch (Exception error)
            {
                //No Additional Info To Add To error
                flgSuccess = false;
                throw error;
            }
            return (flgSuccess);
        }
        #endregion
    }
}
