/*
 * Reads all tblLUActivityGroup rows through the data-access class and returns that class's boolean
 * result. Exceptions are rethrown to the caller rather than turned into false.
 */
using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblLUActivityGroup in the target (2016/17) database: reads all its rows through
    /// QUAVOLIX.clsDALLUActivityGroup. Exceptions are rethrown.
    /// </summary>
    public class clsLUActivityGroup
    {
        public bool GetLUActivityGroupRows(ref dstLUActivityGroup.tblLUActivityGroupDataTable rdtLUActivityGroup)
        {
            bool blnReturn = true;
            clsDALLUActivityGroup objDALLUActivityGroup = new clsDALLUActivityGroup();

            try
            {
                // The table goes to the data layer by reference, so that call decides what the
                // caller gets back.
                blnReturn = objDALLUActivityGroup.SelectRows(ref rdtLUActivityGroup);
            }
            catch (SqlException eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }
            catch (Exception eobjErr)
            {
                blnReturn = false;
                throw eobjErr;
            }

            return blnReturn;
        }
    }
}
