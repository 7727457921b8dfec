using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Placeholder validator that has no checks of its own on the person row.
    /// </summary>
    public class clsPersonValidate
    {
        /// <summary>
        /// Fails only when rlsBLLError already holds messages. The row is never read.
        /// </summary>
        public bool ValidatePerson(dstPerson.tblPersonRow vdrPerson, ref List<clsBLLMessage> rlsBLLError)
        {
            bool mblnValidPerson = true;

            try
            {
                if (rlsBLLError.Count > 0)
                {
                    mblnValidPerson = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                mblnValidPerson = false;
                throw ex;
            }
            catch (Exception ex)
            {
                mblnValidPerson = false;
                throw ex;
            }

            return mblnValidPerson;
        }
    }
}
