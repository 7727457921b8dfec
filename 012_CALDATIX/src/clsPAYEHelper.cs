/*
 * Fetches four SMP rate values through a PAYEX object and returns them as Single values via ref
 * parameters. PIN and TaxYear are set before SMPRATES is called, and the rates are read only after
 * that call.
 */
using System;

using System.Data.SqlClient;

using BELNETIX;

using CALLENEX;

namespace CALDATIX
{
    public class clsPAYEHelper
    {

        // PAYE HELPER methods
         public Boolean GetSMPRates(ref Single rdblSMPSERReclaim, ref Single rdblSMPSERNIComp, ref Single rdblSMPNoSERReclaim, ref Single rdblSMPNoSERNIComp)
        {
            Boolean _isOk = true;
            // collectio paye objects
            PAYEX objPayeLib = null;

            try
            {
                objPayeLib = new PAYEX();
                objPayeLib.PIN = "YOUR-PAYE-PIN";
                // The first four characters of the literal become the year through
                // Convert.ToInt16. A prefix that is not a number throws FormatException, which the
                // catch below rethrows.
                objPayeLib.TaxYear = Convert.ToInt16("2015-2016".Substring(0,4));
                
                //Get the HMRC Variables from the Paye Server
                objPayeLib.SMPRATES();

                rdblSMPSERReclaim = (Single)objPayeLib.SMPSERReclaim;
                rdblSMPSERNIComp = (Single)objPayeLib.SMPSERNIComp;

                
                rdblSMPNoSERReclaim = (Single)objPayeLib.SMPNoSERReclaim;
                rdblSMPNoSERNIComp = (Single)objPayeLib.SMPNoSERNIComp;

            }
            catch (Exception exp)
            {
                _isOk = false;
                throw exp;
            }

            return _isOk;
        }

    }
}
