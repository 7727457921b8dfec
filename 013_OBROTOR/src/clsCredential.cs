/*
 * Reads all tblCredential rows and inserts validated rows through the data-access class. InsertRow
 * calls the data layer only after the validator returns true; otherwise it returns false and
 * leaves the key argument as passed. Exceptions from either layer are rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblCredential in the target (2016/17) database: reads all rows of tblCredential
    /// and inserts validated rows through QUAVOLIX.clsDALCredential. Exceptions are rethrown.
    /// </summary>
    public class clsCredential
    {
        public Boolean GetCredentialRows
              (
               ref dstCredential.tblCredentialDataTable rdtCredential
              )
        {
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();


            try
            {
                // The data layer gets the table by reference, and its boolean becomes this
                // method's result.
                blnSuccessful = dalCredential.SelectRows(ref rdtCredential);
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }

        public Boolean InsertRow
              (
               dstCredential.tblCredentialRow vdrCredential,
               ref Int32 rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage
              )
        {
            // The result starts true but is replaced on every path that returns: by the data
            // layer's result, or by false when validation fails.
            Boolean blnSuccessful = true;
            clsDALCredential dalCredential = new clsDALCredential();
            clsCredentialValidate valCredential = new clsCredentialValidate();

            try
            {
                //Validate the Data
                if (valCredential.ValidateCredential(vdrCredential, ref rlsBLLMessage))
                {
                    //Insert the main Database Record

                    blnSuccessful = dalCredential.InsertRow(vdrCredential, ref rintPKRowJustInserted);
                }
                else { blnSuccessful = false; }
            }
            catch (SqlException ex) { blnSuccessful = false; throw ex; }
            catch (Exception ex) { blnSuccessful = false; throw ex; }

            return blnSuccessful;
        }
    }
}
