/*
 * Builds the parameter list for saving one default-company row: the caller passes a command, a
 * typed row and the SQL operation, and each column is appended to rcmd.Parameters as a named,
 * typed parameter. Eleven integer foreign-key columns and eight date columns are each tested for
 * DBNull before the typed property is read, so the property getter only runs when the cell holds a
 * value. Nothing is cleared or replaced, so the command must not already hold these names. Any
 * exception raised while adding parameters reaches the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblDefaultCompany procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALDefaultCompanyParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstDefaultCompany.tblDefaultCompanyRow vdrDefaultCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // The flag starts true, and the return below is reached only after every Add in the
            // try block has run without throwing.
            bool blnFunctionOK = true;
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key comes from the row's lngPKDefaultCompany column even though the
                    // parameter is named @lngPK. A row whose key is 42 adds @lngPK = 42, while an
                    // Insert call skips this and starts the list at @lngFKBankAccount.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrDefaultCompany.lngPKDefaultCompany;
                }
                // IsNull is tested first because the generated property on a typed DataSet row
                // throws StrongTypingException when the cell is DBNull. For a row with no bank
                // account this branch adds @lngFKBankAccount = 0.
                if (vdrDefaultCompany.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrDefaultCompany.lngFKBankAccount;
                }
                // The column is looked up by its string name, so the text must match the dataset
                // column exactly. DataRow.IsNull(string) throws ArgumentException for an unknown
                // name, and that exception is rethrown to the caller.
                if (vdrDefaultCompany.IsNull("lngFKContact"))
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKContact", SqlDbType.Int).Value = vdrDefaultCompany.lngFKContact;
                }
                // The BACS and CHAPS file-format lookups follow the same pattern. A null in either
                // is sent as 0, so the procedure receives 0, not NULL, and sees the same value as
                // a row that stores 0.
                if (vdrDefaultCompany.IsNull("lngFKLUBACSFileFormat"))
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUBACSFileFormat", SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUBACSFileFormat;
                }
                if (vdrDefaultCompany.IsNull("lngFKLUCHAPSFileFormat"))
                {
                    rcmd.Parameters.Add("@lngFKLUCHAPSFileFormat", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUCHAPSFileFormat", SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUCHAPSFileFormat;
                }
                if (vdrDefaultCompany.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUNICode;
                }
                // Pay frequency, payment method and pension scheme type are each handled alone.
                // One null column does not affect the others, so a row can send 0 for one lookup
                // and real values for the rest.
                if (vdrDefaultCompany.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUPayFrequency;
                }
                if (vdrDefaultCompany.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUPaymentMethod;
                }
                if (vdrDefaultCompany.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrDefaultCompany.lngFKLUPensionSchemeType;
                }
                if (vdrDefaultCompany.IsNull("lngFKPayslipReport"))
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPayslipReport", SqlDbType.Int).Value = vdrDefaultCompany.lngFKPayslipReport;
                }
                // Section and tax district are the last two integer columns. They are declared
                // with the same SqlDbType.Int as the others.
                if (vdrDefaultCompany.IsNull("lngFKSection"))
                {
                    rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKSection", SqlDbType.Int).Value = vdrDefaultCompany.lngFKSection;
                }
                if (vdrDefaultCompany.IsNull("lngFKTaxDistrict"))
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKTaxDistrict", SqlDbType.Int).Value = vdrDefaultCompany.lngFKTaxDistrict;
                }
                // From here the eight date columns are handled. They come in pairs of pay-period
                // end date and payslip date for the four-weekly, monthly, two-weekly and weekly
                // cycles. Each is declared as SqlDbType.DateTime, which only accepts dates from
                // the year 1753 onward, and a value outside that range fails when the command
                // runs, not while it is built here.
                if (vdrDefaultCompany.IsNull("dtmFirstFourWeeklyPayPeriodEndDate"))
                {
                    // All eight date columns share the single
                    // clsDefaultColumnValues.dtm_DEFAULT_VALUE for a null cell. Changing that
                    // constant changes what every unset date sends.
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayPeriodEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayPeriodEndDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstFourWeeklyPayPeriodEndDate;
                }
                if (vdrDefaultCompany.IsNull("dtmFirstFourWeeklyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayslipDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstFourWeeklyPayslipDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstFourWeeklyPayslipDate;
                }
                if (vdrDefaultCompany.IsNull("dtmFirstMonthlyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayPeriodEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayPeriodEndDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstMonthlyPayPeriodEndDate;
                }
                if (vdrDefaultCompany.IsNull("dtmFirstMonthlyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayslipDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstMonthlyPayslipDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstMonthlyPayslipDate;
                }
                if (vdrDefaultCompany.IsNull("dtmFirstTwoWeeklyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayPeriodEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayPeriodEndDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstTwoWeeklyPayPeriodEndDate;
                }
                if (vdrDefaultCompany.IsNull("dtmFirstTwoWeeklyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayslipDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstTwoWeeklyPayslipDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstTwoWeeklyPayslipDate;
                }
                // The weekly pair is handled last, so these are the final two parameters added for
                // either an Insert or an Update.
                if (vdrDefaultCompany.IsNull("dtmFirstWeeklyPayPeriodEndDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayPeriodEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayPeriodEndDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstWeeklyPayPeriodEndDate;
                }
                if (vdrDefaultCompany.IsNull("dtmFirstWeeklyPayslipDate"))
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayslipDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFirstWeeklyPayslipDate", SqlDbType.DateTime).Value = vdrDefaultCompany.dtmFirstWeeklyPayslipDate;
                }
            }
            catch (SqlException err)
            {
                // A SqlException gets its own handler, but it does the same as the general handler
                // below. Both rethrow the caught exception, so the caller receives it rather than
                // a false return.
                blnFunctionOK = false;
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            // Reached only when no exception was raised. An Update call has added twenty
            // parameters by this point and an Insert call nineteen.
            return blnFunctionOK;
        }
    }
}
