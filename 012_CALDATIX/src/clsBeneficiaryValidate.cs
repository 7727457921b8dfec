/*
 * Checks a beneficiary row before it is saved, adding a critical message to the caller's list for
 * each problem. It looks up the referenced beneficiary type through the data layer so it can
 * reject the placeholder type "(None)".
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using BELNETIX;

namespace CALDATIX
{
    public class clsBeneficiaryValidate
    {
        public bool ValidateBeneficiary(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblReturn = true;
            clsDALBeneficiaryType oclsDALBeneficiaryType = new clsDALBeneficiaryType();
            dstBeneficiaryType.tblBeneficiaryTypeDataTable dtBt = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();

            try
            {
                // Blank or whitespace-only names fail; for example, "  " trims to length 0.
                if (vdrBeneficiary.strBeneficiary.Trim().Length == 0)
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Provider must be supplied", clsEnum.enmMessageType.Critical));
                if (vdrBeneficiary.lngFKBeneficiaryType < 1)
                    rlsBLLMessage.Add(new clsBLLMessage("Error: Provider Type must be supplied", clsEnum.enmMessageType.Critical));

                // The type lookup runs even when the key check above has already failed, so both
                // checks can add the same message.
                if (oclsDALBeneficiaryType.SelectRow(vdrBeneficiary.lngFKBeneficiaryType, ref dtBt))
                {
                    if (dtBt[0].strBeneficiaryType == "(None)")
                    {
                        rlsBLLMessage.Add(new clsBLLMessage("Error: Provider Type must be supplied", clsEnum.enmMessageType.Critical));
                    }
                }

                // Messages that were in the list before this call also count, so a list that is
                // not empty on entry always gives false.
                if (rlsBLLMessage.Count > 0)
                {
                    lblReturn = false;
                }
            }
            catch (SqlException SQLexc)
            {
                lblReturn = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                lblReturn = false;
                throw exc;
            }

            return lblReturn;
        }
    }
}
