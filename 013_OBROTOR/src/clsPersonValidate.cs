/*
 * Reports whether a person row may go forward without reading the row's fields. The answer is
 * false only when the caller's message list already holds at least one message.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPersonValidate
    {
        public bool ValidatePerson(dstPerson.tblPersonRow vdrPerson, ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnValidPerson = true;

            try
            {
                // A list with one message gives false, and an empty list keeps true.
                if (rlsBLLError.Count > 0)
                {
                    blnValidPerson = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnValidPerson = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnValidPerson = false;
                throw ex;
            }

            return blnValidPerson;
        }
    }
}
