using System;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    /// <summary>
    /// Business class of tblLUActivityType in the target (2016/17) database: reads all its rows through
    /// QUAVOLIX.clsDALLUActivityType. Exceptions are rethrown.
    /// </summary>
    public class clsLUActivityType
    {
        public bool GetLUActivityTypeRows(ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType) {
            bool blnReturn = true;
            clsDALLUActivityType objDALLUActivityType = new clsDALLUActivityType();

            try {
                blnReturn = objDALLUActivityType.SelectRows(ref rdtLUActivityType);
            } catch (SqlException SQLex) {
                blnReturn = false;
                throw SQLex;
            } catch (Exception ex) {
                blnReturn = false;
                throw ex;
            }

            return blnReturn;
        }
    }
}
