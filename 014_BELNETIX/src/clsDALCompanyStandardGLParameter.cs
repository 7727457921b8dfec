/*
 * Copies one row of the dstCompanyStandardGL typed dataset into parameters on a caller-supplied
 * SqlCommand, one SqlDbType.Int parameter per foreign-key column. SetParameter is the single entry
 * point: the caller passes the command, the row and the operation, and the method only appends to
 * rcmd.Parameters, never setting the command text, type or connection and never executing it. On
 * Update it first adds @lngPK from the row's key, then adds, in a fixed sequence, the 20 lngFKBS_
 * columns, lngFKCompany, lngFKPLSalarayExchange and the 22 lngFKPL_ columns. Each column is tested
 * for DBNull before its typed property is read, and a null becomes 0. The class holds no fields,
 * so the command object is the only state a call touches.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblCompanyStandardGL procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALCompanyStandardGLParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstCompanyStandardGL.tblCompanyStandardGLRow vdrCompanyStandardGL, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag starts true and nothing inside the try changes it, so a normal exit returns
            // true; both catch blocks rethrow, so a false value never reaches the caller.
            bool blnFunctionOK = true;
            // All parameters are added inside this one try, so if a read or Add throws partway,
            // the parameters added before the failure stay on rcmd and the caller's command is
            // left partly filled. The method only adds to the same command object and never
            // replaces it, so the caller's instance is the one that carries the parameters.
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read with no IsNull check, so on Update the row's
                    // lngPKCompanyStandardGL must hold a value; a DBNull key makes the typed
                    // getter throw, and that exception leaves through the general catch below. For
                    // any operation value other than Update this block is skipped and the command
                    // gets no key parameter.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrCompanyStandardGL.lngPKCompanyStandardGL;
                }
                // The IsNull check by column name must come before the typed property read,
                // because a generated typed DataSet row property throws StrongTypingException when
                // its column holds DBNull. The string must match a column of the row's table
                // exactly; an unknown name makes DataRow.IsNull throw rather than return false.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_AEODeductions"))
                {
                    // Example: a row whose lngFKBS_AEODeductions is DBNull sends
                    // @lngFKBS_AEODeductions = 0. From this parameter alone the procedure cannot
                    // tell an unset column from one that was set to 0.
                    rcmd.Parameters.Add("@lngFKBS_AEODeductions", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // Example: a row holding 57 sends @lngFKBS_AEODeductions = 57 unchanged; the
                    // parameter is typed SqlDbType.Int, so the value goes as a 32-bit integer.
                    rcmd.Parameters.Add("@lngFKBS_AEODeductions", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_AEODeductions;
                }
                // The same null-to-0 rule repeats for every column below. Each parameter name is
                // its column name with an @ prefix, so renaming a column means changing the IsNull
                // string, the typed property and the parameter name together.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_ASPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ASPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_ASPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ASPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ASPRecovery;
                }
                // The call appends a new entry each time, so the command is expected to arrive
                // without these names already present; calling SetParameter twice on one command
                // would add every name a second time.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_EmployeePension"))
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployeePension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployeePension", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_EmployeePension;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_EmployerPension"))
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployerPension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_EmployerPension", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_EmployerPension;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_LoanDeductions"))
                {
                    rcmd.Parameters.Add("@lngFKBS_LoanDeductions", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_LoanDeductions", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_LoanDeductions;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_NetEmployeeNI"))
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployeeNI", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployeeNI", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_NetEmployeeNI;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_NetEmployerNI"))
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployerNI", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_NetEmployerNI", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_NetEmployerNI;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_NetPay"))
                {
                    rcmd.Parameters.Add("@lngFKBS_NetPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_NetPay", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_NetPay;
                }
                // SqlClient binds these parameters by name, so the order in which they are added
                // does not have to follow the procedure's declaration order, but every name added
                // must be one the procedure declares.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SAPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SAPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SAPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SAPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SAPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SMPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SMPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SMPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SMPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SMPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SPPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SPPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_SSPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_SSPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_SSPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_SSPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_ShPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ShPPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_ShPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_ShPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_ShPPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKBS_StudentLoan"))
                {
                    rcmd.Parameters.Add("@lngFKBS_StudentLoan", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_StudentLoan", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_StudentLoan;
                }
                // The last of the 20 lngFKBS_ columns; the key, if any, and these 20 are on rcmd
                // at this point.
                if (vdrCompanyStandardGL.IsNull("lngFKBS_TaxPaid"))
                {
                    rcmd.Parameters.Add("@lngFKBS_TaxPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBS_TaxPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKBS_TaxPaid;
                }
                // lngFKCompany also falls back to 0 when null, so a row with no company is still
                // turned into parameters here with 0 for this value; nothing in this method
                // rejects it.
                if (vdrCompanyStandardGL.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKCompany;
                }
                // This column, its typed property and its parameter are all spelled
                // lngFKPLSalarayExchange, and all three spellings must stay identical to match the
                // dataset and the procedure.
                if (vdrCompanyStandardGL.IsNull("lngFKPLSalarayExchange"))
                {
                    rcmd.Parameters.Add("@lngFKPLSalarayExchange", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPLSalarayExchange", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPLSalarayExchange;
                }
                // The 22 lngFKPL_ columns start here and follow the same null-to-0 pattern as the
                // lngFKBS_ group above.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_AEOAdminCharges"))
                {
                    rcmd.Parameters.Add("@lngFKPL_AEOAdminCharges", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_AEOAdminCharges", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_AEOAdminCharges;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ASPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ASPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ASPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ASPPaid;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ASPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ASPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ASPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_BasicPay"))
                {
                    rcmd.Parameters.Add("@lngFKPL_BasicPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_BasicPay", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_BasicPay;
                }
                // Example: with lngFKPL_EmployerPension null and lngFKBS_EmployerPension set to
                // 812, the command gets @lngFKBS_EmployerPension = 812 and
                // @lngFKPL_EmployerPension = 0; each column is checked on its own, so one null
                // never affects another.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_EmployerPension"))
                {
                    rcmd.Parameters.Add("@lngFKPL_EmployerPension", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_EmployerPension", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_EmployerPension;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_NetEmployerNI"))
                {
                    rcmd.Parameters.Add("@lngFKPL_NetEmployerNI", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_NetEmployerNI", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_NetEmployerNI;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SAPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SAPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SAPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SAPPaid;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SAPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SAPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SAPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SMPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SMPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SMPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SMPPaid;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SMPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SMPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SMPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SPPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SPPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SPPPaid;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SPPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SSPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SSPPaid;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_SSPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_SSPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_SSPRecovery;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ShPPCompensation"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPCompensation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPCompensation", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ShPPCompensation;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ShPPPaid"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPPaid", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPPaid", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ShPPPaid;
                }
                if (vdrCompanyStandardGL.IsNull("lngFKPL_ShPPRecovery"))
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPRecovery", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_ShPPRecovery", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_ShPPRecovery;
                }
                // lngFKPL_TotalGrossPay is the last parameter added; after it the command carries
                // 45 parameters for Update and 44 for any other operation.
                if (vdrCompanyStandardGL.IsNull("lngFKPL_TotalGrossPay"))
                {
                    rcmd.Parameters.Add("@lngFKPL_TotalGrossPay", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPL_TotalGrossPay", SqlDbType.Int).Value = vdrCompanyStandardGL.lngFKPL_TotalGrossPay;
                }
            }
            catch (SqlException err)
            {
                // Both catch blocks rethrow, so the caller receives the failure as an exception
                // rather than as a false return; the SqlException branch and the general branch
                // behave alike.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                // Any other exception leaves through here, such as a StrongTypingException from
                // reading a null key on Update or an ArgumentException from a column name the
                // table does not have.
                throw err;
            }

            // Reached only when every row read and Add in the try has succeeded, so the value
            // returned here is always true.
            return blnFunctionOK;
        }
    }
}
