using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblAccountBureau in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALAccountBureau. Exceptions are rethrown.
    /// </summary>
    public class clsAccountBureau
    {
        /// <summary>
        /// Inserts only after validation passes; on failure it returns false, the messages explain
        /// why, and no row is written.
        /// </summary>
        public Boolean InsertRow(dstAccountBureau.tblAccountBureauRow vdrAccountBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnOK = true;
            clsDALAccountBureau objDALAccountBureau = new clsDALAccountBureau();
            clsAccountBureauValidate objAccountBureauValidate = new clsAccountBureauValidate();

            try
            {
                // Messages already in the caller's list are kept and can make validation fail.
                if (objAccountBureauValidate.ValidateAccountBureau(vdrAccountBureau, ref rlsBLLMessage) == true)
                {
					// The new key reaches rintPKRowJustInserted only when the insert runs.
					blnOK = objDALAccountBureau.InsertRow(vdrAccountBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    blnOK = false;
				}
            }
            catch (SqlException SQLExcep)
            {
                blnOK = false;
                throw SQLExcep; // rethrow to enable higher levels to process it
            }
            catch (Exception Excp)
            {
                blnOK = false;
                throw Excp; // rethrow to enable higher levels to process it
            }
            return blnOK;
        }
    }
}
