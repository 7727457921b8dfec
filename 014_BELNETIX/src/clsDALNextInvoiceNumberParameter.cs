/*
 * Fills a SqlCommand's parameters from one typed next-invoice-number row before a stored procedure
 * runs. For updates the primary key is added first as @lngPK, and inserts leave it out. A null
 * column is sent as 0 instead of NULL.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    internal class clsDALNextInvoiceNumberParameter
    {
        /// <summary>
        /// Adds the parameters to rcmd in place, and the caller then executes the command; returns
        /// true unless something throws.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstNextInvoiceNumber.tblNextInvoiceNumberRow vdrNextInvoiceNumber, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnFunctionOK = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrNextInvoiceNumber.lngPKNextInvoiceNumber;                    
                }
                // IsNull is checked by column name first because reading a null column through a
                // typed DataSet property throws StrongTypingException. A null company therefore
                // reaches the database as 0, the same value as a stored 0.
                if (vdrNextInvoiceNumber.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrNextInvoiceNumber.lngFKCompany;
                }
                if (vdrNextInvoiceNumber.IsNull("lngNextInvoiceNumber"))
                {
                    rcmd.Parameters.Add("@lngNextInvoiceNumber", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNextInvoiceNumber", SqlDbType.Int).Value = vdrNextInvoiceNumber.lngNextInvoiceNumber;
                }
            }
            catch (SqlException err)
            {
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }
            finally
            {
            }

            return blnFunctionOK;

        }
    }
}
