/*
 * Validates a tblUserReportPrinter row, with problems reported through the ref message list. As
 * the try block holds no checks, it returns true and the list is left unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsUserReportPrinterValidate
    {
        public bool ValidateUserReportPrinter(dstUserReportPrinter.tblUserReportPrinterRow vdrUserReportPrinter, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Begins as true, meaning the row passes unless a check sets it to false.
            bool blnValidate = true;
            
            try
            {

            }
            catch (SqlException exc)
            {
                blnValidate = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnValidate = false;
                throw exc;
            }
            
            return blnValidate;
        }
    }
}
