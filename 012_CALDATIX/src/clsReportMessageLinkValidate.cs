/*
 * Reports whether earlier checks have already recorded problems for a report message link. The row
 * argument is never read; the method returns false when rlsBLLMessage already holds at least one
 * message and true when it is empty.
 */
using System;
using System.Collections.Generic;
using BELNETIX;
using System.Data.SqlClient;

namespace CALDATIX
{
    public class clsReportMessageLinkValidate
    {
       
       public bool ValidateReportMessageLink(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink,ref List<clsBLLMessage> rlsBLLMessage)
       {
           bool blnValidateReportMessageLink = true;
           try
           {
               // Only the count matters, so three earlier messages or one both give false.
               if (rlsBLLMessage.Count > 0)
               {
                    blnValidateReportMessageLink = false;
               }
           }
           catch (SqlException e)
           {
               blnValidateReportMessageLink = false;
               throw e;
           }
           catch (Exception e)
           {
               blnValidateReportMessageLink = false;
               throw e;
           }
           return blnValidateReportMessageLink;
       }
                                       
    }
}
