using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblPerson in the target (2016/17) database: inserts validated rows
    /// through QUAVOLIX.clsDALPerson. Exceptions are rethrown.
    /// </summary>
    public class clsPerson
    {
        /// <summary>
        /// This method will insert a new row in the person table
        /// </summary>
        /// <param name="vdrPerson">The new person to insert</param>
        /// <param name="rintPKRowJustInserted">
        /// Primary key of the row just inserted. This will also be populated in the datarow
        /// </param>
        /// <param name="rlsBLLError">A list of the error returned from the validation method</param>
        /// <returns>True if succeded false otherwise</returns>
        public bool InsertRow(
            dstPerson.tblPersonRow vdrPerson, 
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLError)
        {
            bool blnRetVal = true;

            clsDALPerson objClsDALPerson = new clsDALPerson();
            clsPersonValidate objClsPersonValidate = new clsPersonValidate();

            try
            {
                // Validation runs before any database work. When it fails, nothing is written and
                // the reasons are added to rlsBLLError.
                if (objClsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLError))
                {
                    // On success, the data layer writes the new key into rintPKRowJustInserted.
                    // When validation fails, the caller's value is left as it was.
                    blnRetVal = objClsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SqlDBExcep)
            {
                blnRetVal = false;
                throw SqlDBExcep;
            }
            catch (Exception exp)
            {
                blnRetVal = false;
                throw exp;
            }
            return blnRetVal;
        }
    }
}
