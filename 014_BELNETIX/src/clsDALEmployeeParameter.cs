/*
 * Copies one tblEmployee typed row into the parameter collection of a caller-supplied SqlCommand,
 * one named, typed parameter per column, and adds the key only for an Update. Every column follows
 * the same two-branch shape: DataRow.IsNull by column name first, then either a fixed substitute
 * or the typed property, so each parameter carries a plain value. The blocks come in runs of lngFK
 * integers, flags, doubles, dates, other integers and strings, but they are independent and share
 * no state besides rcmd. Nothing here runs the command or clears its existing parameters, so each
 * call appends to whatever rcmd already holds and the caller executes it afterwards.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace BELNETIX
{
    /// <summary>
    /// Fills the tblEmployee procedure parameters from one typed row. A null column is sent as
    /// 0, an empty string, false or the default date, never as DBNull.
    /// </summary>
    internal class clsDALEmployeeParameter
    {
        /// <summary>
        /// Returns true once all parameters are added; failures are thrown.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEmployee.tblEmployeeRow vdrEmployee, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true; the catch blocks set it to false but then rethrow, so a false value
            // never reaches the return.
            bool blnFunctionOK = true;
            // Everything that can fail sits inside this try: an unknown column name passed to
            // IsNull or a typed property read on DBNull. A failure abandons the remaining columns
            // and leaves rcmd holding only the parameters added before it.
            try
            {
                // Only Update sends the key; the insert procedure does not declare @lngPK.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The key is read through the typed property without an IsNull guard, so an
                    // Update row whose lngPKEmployee is DBNull throws StrongTypingException here
                    // instead of sending 0.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEmployee.lngPKEmployee;
                }
                // DataRow.IsNull takes the column name as a string, and it must match the typed
                // table's column exactly, or IsNull throws ArgumentException instead of reporting
                // the value as null. The same name with an @ prefix becomes the parameter name.
                if (vdrEmployee.IsNull("lngFKAEGroup"))
                {
                    // A null key goes out as 0, so the procedure receives 0 both for a missing
                    // reference and for a row that really holds 0; for example, a row with no
                    // lngFKAEGroup sends @lngFKAEGroup = 0.
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The typed property is read only in the else branch, after IsNull returned
                    // false, because the generated property throws on DBNull instead of returning
                    // a default.
                    rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = vdrEmployee.lngFKAEGroup;
                }
                // Each lngFK block from here down to lngFKPaymentSource repeats the same Int
                // pattern; adding such a column means one more block with a matching column name,
                // parameter name and SqlDbType.Int.
                if (vdrEmployee.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", SqlDbType.Int).Value = vdrEmployee.lngFKBankAccount;
                }
                // Worked case: a row with lngFKCompany = 7 sends @lngFKCompany = 7, while the same
                // row with the column null sends 0, so the procedure cannot tell no company from a
                // company whose key is 0.
                if (vdrEmployee.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrEmployee.lngFKCompany;
                }
                if (vdrEmployee.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrEmployee.lngFKDepartment;
                }
                if (vdrEmployee.IsNull("lngFKDivision"))
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vdrEmployee.lngFKDivision;
                }
                if (vdrEmployee.IsNull("lngFKLUNICode"))
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrEmployee.lngFKLUNICode;
                }
                // Each lngFKLU block reads a different column but has the same null branch; when a
                // block is copied, the IsNull column name, the parameter name and the typed
                // property must all change together, or the value lands under the wrong name.
                if (vdrEmployee.IsNull("lngFKLUPayFrequency"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrEmployee.lngFKLUPayFrequency;
                }
                if (vdrEmployee.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrEmployee.lngFKLUPaymentMethod;
                }
                if (vdrEmployee.IsNull("lngFKLUPayrollStatus"))
                {
                    rcmd.Parameters.Add("@lngFKLUPayrollStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayrollStatus", SqlDbType.Int).Value = vdrEmployee.lngFKLUPayrollStatus;
                }
                // No lookup or check of the referenced row happens here, so a key that points to
                // no row is passed through unchanged, and a null key becomes 0.
                if (vdrEmployee.IsNull("lngFKLUPensionSchemeType"))
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrEmployee.lngFKLUPensionSchemeType;
                }
                if (vdrEmployee.IsNull("lngFKLUTitle"))
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTitle", SqlDbType.Int).Value = vdrEmployee.lngFKLUTitle;
                }
                if (vdrEmployee.IsNull("lngFKLUVPDBName"))
                {
                    rcmd.Parameters.Add("@lngFKLUVPDBName", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUVPDBName", SqlDbType.Int).Value = vdrEmployee.lngFKLUVPDBName;
                }
                // SqlClient passes each value under its @ name, so where a block sits in this
                // method does not decide which procedure parameter receives the value; the name
                // string does.
                if (vdrEmployee.IsNull("lngFKLocation"))
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vdrEmployee.lngFKLocation;
                }
                if (vdrEmployee.IsNull("lngFKPaymentSource"))
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrEmployee.lngFKPaymentSource;
                }
                // Flags go as SqlDbType.Bit, and SqlClient sends a bool as 1 or 0. Example: a row
                // with blnActiveAEPension unset sends 0, exactly as if it had been stored as
                // false.
                if (vdrEmployee.IsNull("blnActiveAEPension"))
                {
                    rcmd.Parameters.Add("@blnActiveAEPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnActiveAEPension", SqlDbType.Bit).Value = vdrEmployee.blnActiveAEPension;
                }
                if (vdrEmployee.IsNull("blnAlreadyInQualifyingScheme"))
                {
                    rcmd.Parameters.Add("@blnAlreadyInQualifyingScheme", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAlreadyInQualifyingScheme", SqlDbType.Bit).Value = vdrEmployee.blnAlreadyInQualifyingScheme;
                }
                // Each flag is tested on its own, so blnDirector, blnApplyDirectorNIRules and
                // dtmDirectorDate do not affect one another here; each is sent as stored, with its
                // own false or default-date fallback.
                if (vdrEmployee.IsNull("blnApplyDirectorNIRules"))
                {
                    rcmd.Parameters.Add("@blnApplyDirectorNIRules", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnApplyDirectorNIRules", SqlDbType.Bit).Value = vdrEmployee.blnApplyDirectorNIRules;
                }
                if (vdrEmployee.IsNull("blnCumulativeTaxBasis"))
                {
                    rcmd.Parameters.Add("@blnCumulativeTaxBasis", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCumulativeTaxBasis", SqlDbType.Bit).Value = vdrEmployee.blnCumulativeTaxBasis;
                }
                if (vdrEmployee.IsNull("blnDirector"))
                {
                    rcmd.Parameters.Add("@blnDirector", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDirector", SqlDbType.Bit).Value = vdrEmployee.blnDirector;
                }
                if (vdrEmployee.IsNull("blnEJTriggeredDuringQualifyingPension"))
                {
                    rcmd.Parameters.Add("@blnEJTriggeredDuringQualifyingPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEJTriggeredDuringQualifyingPension", SqlDbType.Bit).Value = vdrEmployee.blnEJTriggeredDuringQualifyingPension;
                }
                if (vdrEmployee.IsNull("blnEmpInQualifyingSchemePriorToStaging"))
                {
                    rcmd.Parameters.Add("@blnEmpInQualifyingSchemePriorToStaging", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnEmpInQualifyingSchemePriorToStaging", SqlDbType.Bit).Value = vdrEmployee.blnEmpInQualifyingSchemePriorToStaging;
                }
                // The column name and the parameter name are both spelled blnExludedFromAE;
                // renaming only one of them breaks the match with the row or with the procedure.
                if (vdrEmployee.IsNull("blnExludedFromAE"))
                {
                    rcmd.Parameters.Add("@blnExludedFromAE", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnExludedFromAE", SqlDbType.Bit).Value = vdrEmployee.blnExludedFromAE;
                }
                // blnHolidayHours does not change how dblHolsAllowance and dblHolsTaken are sent
                // further down; each of those doubles goes out as stored, or as 0 when null.
                if (vdrEmployee.IsNull("blnHolidayHours"))
                {
                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = vdrEmployee.blnHolidayHours;
                }
                if (vdrEmployee.IsNull("blnIrregularPayment"))
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnIrregularPayment", SqlDbType.Bit).Value = vdrEmployee.blnIrregularPayment;
                }
                if (vdrEmployee.IsNull("blnNoPostponement"))
                {
                    rcmd.Parameters.Add("@blnNoPostponement", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNoPostponement", SqlDbType.Bit).Value = vdrEmployee.blnNoPostponement;
                }
                if (vdrEmployee.IsNull("blnOldPayrollIDUnknown"))
                {
                    rcmd.Parameters.Add("@blnOldPayrollIDUnknown", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnOldPayrollIDUnknown", SqlDbType.Bit).Value = vdrEmployee.blnOldPayrollIDUnknown;
                }
                // blnNoPostponement and blnPostponementLetterReceived are sent independently with
                // no consistency check between them, so a row with both true sends 1 for each.
                if (vdrEmployee.IsNull("blnPostponementLetterReceived"))
                {
                    rcmd.Parameters.Add("@blnPostponementLetterReceived", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponementLetterReceived", SqlDbType.Bit).Value = vdrEmployee.blnPostponementLetterReceived;
                }
                if (vdrEmployee.IsNull("blnQPayMode"))
                {
                    rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = vdrEmployee.blnQPayMode;
                }
                if (vdrEmployee.IsNull("blnSalaried"))
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaried", SqlDbType.Bit).Value = vdrEmployee.blnSalaried;
                }
                if (vdrEmployee.IsNull("blnStudentLoan"))
                {
                    rcmd.Parameters.Add("@blnStudentLoan", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnStudentLoan", SqlDbType.Bit).Value = vdrEmployee.blnStudentLoan;
                }
                if (vdrEmployee.IsNull("blnSubcontractor"))
                {
                    rcmd.Parameters.Add("@blnSubcontractor", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSubcontractor", SqlDbType.Bit).Value = vdrEmployee.blnSubcontractor;
                }
                // Doubles go as SqlDbType.Float, the SQL type that holds a .NET double. The null
                // branch assigns the int literal 0, which SqlClient converts to 0.0 when sending,
                // so a missing allowance and an allowance of 0 look the same to the procedure.
                if (vdrEmployee.IsNull("dblHolsAllowance"))
                {
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = 0;
                }
                else
                {
                    // No rounding or scaling is applied; the row's double is passed as stored, so
                    // 12.5 stays 12.5.
                    rcmd.Parameters.Add("@dblHolsAllowance", SqlDbType.Float).Value = vdrEmployee.dblHolsAllowance;
                }
                if (vdrEmployee.IsNull("dblHolsTaken"))
                {
                    rcmd.Parameters.Add("@dblHolsTaken", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblHolsTaken", SqlDbType.Float).Value = vdrEmployee.dblHolsTaken;
                }
                // Example: a row with dblP45GP = 1500.75 and dblP45Tax null sends @dblP45GP =
                // 1500.75 and @dblP45Tax = 0.
                if (vdrEmployee.IsNull("dblP45GP"))
                {
                    rcmd.Parameters.Add("@dblP45GP", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP45GP", SqlDbType.Float).Value = vdrEmployee.dblP45GP;
                }
                if (vdrEmployee.IsNull("dblP45Tax"))
                {
                    rcmd.Parameters.Add("@dblP45Tax", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblP45Tax", SqlDbType.Float).Value = vdrEmployee.dblP45Tax;
                }
                // dblPartnershipUTR is sent as Float like the amount columns and follows the same
                // rule, falling back to 0 when null.
                if (vdrEmployee.IsNull("dblPartnershipUTR"))
                {
                    rcmd.Parameters.Add("@dblPartnershipUTR", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPartnershipUTR", SqlDbType.Float).Value = vdrEmployee.dblPartnershipUTR;
                }
                // dblPayRate and dblSalary are both sent whenever present; nothing here picks one
                // of them according to blnSalaried.
                if (vdrEmployee.IsNull("dblPayRate"))
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPayRate", SqlDbType.Float).Value = vdrEmployee.dblPayRate;
                }
                if (vdrEmployee.IsNull("dblQualifyingEarnings"))
                {
                    rcmd.Parameters.Add("@dblQualifyingEarnings", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblQualifyingEarnings", SqlDbType.Float).Value = vdrEmployee.dblQualifyingEarnings;
                }
                if (vdrEmployee.IsNull("dblSalary"))
                {
                    rcmd.Parameters.Add("@dblSalary", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSalary", SqlDbType.Float).Value = vdrEmployee.dblSalary;
                }
                // dblStdHours is a Float, so a stored 37.5 goes out as 37.5 and a null goes out as
                // 0.
                if (vdrEmployee.IsNull("dblStdHours"))
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStdHours", SqlDbType.Float).Value = vdrEmployee.dblStdHours;
                }
                if (vdrEmployee.IsNull("dblSubContractorUTR"))
                {
                    rcmd.Parameters.Add("@dblSubContractorUTR", SqlDbType.Float).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSubContractorUTR", SqlDbType.Float).Value = vdrEmployee.dblSubContractorUTR;
                }
                // A null date becomes clsDefaultColumnValues.dtm_DEFAULT_VALUE, so a null date and
                // a date already equal to that value reach the procedure identically.
                if (vdrEmployee.IsNull("dtmAEEmployeeEligibleDate"))
                {
                    rcmd.Parameters.Add("@dtmAEEmployeeEligibleDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    // SqlDbType.DateTime accepts only 1753 through 9999; a row date outside that
                    // range passes this line and fails when the command executes.
                    rcmd.Parameters.Add("@dtmAEEmployeeEligibleDate", SqlDbType.DateTime).Value = vdrEmployee.dtmAEEmployeeEligibleDate;
                }
                if (vdrEmployee.IsNull("dtmAESchemeJoinDate"))
                {
                    rcmd.Parameters.Add("@dtmAESchemeJoinDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAESchemeJoinDate", SqlDbType.DateTime).Value = vdrEmployee.dtmAESchemeJoinDate;
                }
                if (vdrEmployee.IsNull("dtmCategorisationDate"))
                {
                    rcmd.Parameters.Add("@dtmCategorisationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCategorisationDate", SqlDbType.DateTime).Value = vdrEmployee.dtmCategorisationDate;
                }
                if (vdrEmployee.IsNull("dtmContractualEnrolment"))
                {
                    rcmd.Parameters.Add("@dtmContractualEnrolment", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmContractualEnrolment", SqlDbType.DateTime).Value = vdrEmployee.dtmContractualEnrolment;
                }
                if (vdrEmployee.IsNull("dtmDOB"))
                {
                    rcmd.Parameters.Add("@dtmDOB", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDOB", SqlDbType.DateTime).Value = vdrEmployee.dtmDOB;
                }
                if (vdrEmployee.IsNull("dtmDateEmpCeasedContribs"))
                {
                    rcmd.Parameters.Add("@dtmDateEmpCeasedContribs", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateEmpCeasedContribs", SqlDbType.DateTime).Value = vdrEmployee.dtmDateEmpCeasedContribs;
                }
                if (vdrEmployee.IsNull("dtmDateEmpLastOptedOut"))
                {
                    rcmd.Parameters.Add("@dtmDateEmpLastOptedOut", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDateEmpLastOptedOut", SqlDbType.DateTime).Value = vdrEmployee.dtmDateEmpLastOptedOut;
                }
                if (vdrEmployee.IsNull("dtmDirectorDate"))
                {
                    rcmd.Parameters.Add("@dtmDirectorDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmDirectorDate", SqlDbType.DateTime).Value = vdrEmployee.dtmDirectorDate;
                }
                // Each postponement date falls back to the shared default on its own, so a row
                // with only dtmEJPostponementDate set sends that date plus the default for
                // dtmEmpPostponementEndDate and dtmWorkerPostponeDate.
                if (vdrEmployee.IsNull("dtmEJPostponementDate"))
                {
                    rcmd.Parameters.Add("@dtmEJPostponementDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEJPostponementDate", SqlDbType.DateTime).Value = vdrEmployee.dtmEJPostponementDate;
                }
                if (vdrEmployee.IsNull("dtmEmpPostponementEndDate"))
                {
                    rcmd.Parameters.Add("@dtmEmpPostponementEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmEmpPostponementEndDate", SqlDbType.DateTime).Value = vdrEmployee.dtmEmpPostponementEndDate;
                }
                if (vdrEmployee.IsNull("dtmJobholderOptOut"))
                {
                    rcmd.Parameters.Add("@dtmJobholderOptOut", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmJobholderOptOut", SqlDbType.DateTime).Value = vdrEmployee.dtmJobholderOptOut;
                }
                if (vdrEmployee.IsNull("dtmJoinDate"))
                {
                    rcmd.Parameters.Add("@dtmJoinDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmJoinDate", SqlDbType.DateTime).Value = vdrEmployee.dtmJoinDate;
                }
                // dtmJoinDate and dtmLeaveDate are sent independently; nothing here checks that
                // the leave date comes after the join date, so the pair is passed exactly as
                // stored.
                if (vdrEmployee.IsNull("dtmLeaveDate"))
                {
                    rcmd.Parameters.Add("@dtmLeaveDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLeaveDate", SqlDbType.DateTime).Value = vdrEmployee.dtmLeaveDate;
                }
                if (vdrEmployee.IsNull("dtmOptInEnrolment"))
                {
                    rcmd.Parameters.Add("@dtmOptInEnrolment", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmOptInEnrolment", SqlDbType.DateTime).Value = vdrEmployee.dtmOptInEnrolment;
                }
                if (vdrEmployee.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrEmployee.dtmPayDate;
                }
                if (vdrEmployee.IsNull("dtmWorkerPostponeDate"))
                {
                    rcmd.Parameters.Add("@dtmWorkerPostponeDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmWorkerPostponeDate", SqlDbType.DateTime).Value = vdrEmployee.dtmWorkerPostponeDate;
                }
                // These integer columns follow the same Int rule as the lngFK run above. Example:
                // a row with no lngAECategory sends @lngAECategory = 0.
                if (vdrEmployee.IsNull("lngAECategory"))
                {
                    rcmd.Parameters.Add("@lngAECategory", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngAECategory", SqlDbType.Int).Value = vdrEmployee.lngAECategory;
                }
                if (vdrEmployee.IsNull("lngBusinessType"))
                {
                    rcmd.Parameters.Add("@lngBusinessType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngBusinessType", SqlDbType.Int).Value = vdrEmployee.lngBusinessType;
                }
                // lngGender and lngMaritalStatus are sent as raw integers; they are not mapped to
                // text or range-checked, so any stored value, including a negative one, reaches
                // the procedure.
                if (vdrEmployee.IsNull("lngGender"))
                {
                    rcmd.Parameters.Add("@lngGender", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngGender", SqlDbType.Int).Value = vdrEmployee.lngGender;
                }
                if (vdrEmployee.IsNull("lngMaritalStatus"))
                {
                    rcmd.Parameters.Add("@lngMaritalStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMaritalStatus", SqlDbType.Int).Value = vdrEmployee.lngMaritalStatus;
                }
                if (vdrEmployee.IsNull("lngNOWPensionRecordType"))
                {
                    rcmd.Parameters.Add("@lngNOWPensionRecordType", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngNOWPensionRecordType", SqlDbType.Int).Value = vdrEmployee.lngNOWPensionRecordType;
                }
                // A null lngRetirementAge is sent as 0, not as an age, so the procedure receives 0
                // both for a missing value and for an explicit 0.
                if (vdrEmployee.IsNull("lngRetirementAge"))
                {
                    rcmd.Parameters.Add("@lngRetirementAge", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngRetirementAge", SqlDbType.Int).Value = vdrEmployee.lngRetirementAge;
                }
                if (vdrEmployee.IsNull("lngTaxTreatment"))
                {
                    rcmd.Parameters.Add("@lngTaxTreatment", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTaxTreatment", SqlDbType.Int).Value = vdrEmployee.lngTaxTreatment;
                }
                // lngWPKEmployee is its own Int parameter, separate from @lngPK, so an Update
                // sends both while an Insert sends only this one.
                if (vdrEmployee.IsNull("lngWPKEmployee"))
                {
                    rcmd.Parameters.Add("@lngWPKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKEmployee", SqlDbType.Int).Value = vdrEmployee.lngWPKEmployee;
                }
                if (vdrEmployee.IsNull("lngenmPortalRowStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrEmployee.lngenmPortalRowStatus;
                }
                // Strings go as SqlDbType.NVarChar with no Size set, so SqlClient takes the length
                // from the assigned string; nothing here trims or truncates text.
                if (vdrEmployee.IsNull("strAddress1"))
                {
                    // A null text column becomes an empty string; for example, a row with only
                    // strAddress1 filled sends an empty string for @strAddress2, @strAddress3 and
                    // @strAddress4.
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    // On this branch the value can still be an empty string if the row stores one;
                    // only DBNull is replaced.
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.NVarChar).Value = vdrEmployee.strAddress1;
                }
                if (vdrEmployee.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.NVarChar).Value = vdrEmployee.strAddress2;
                }
                if (vdrEmployee.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.NVarChar).Value = vdrEmployee.strAddress3;
                }
                if (vdrEmployee.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.NVarChar).Value = vdrEmployee.strAddress4;
                }
                if (vdrEmployee.IsNull("strCISCorrelationID"))
                {
                    rcmd.Parameters.Add("@strCISCorrelationID", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCISCorrelationID", SqlDbType.NVarChar).Value = vdrEmployee.strCISCorrelationID;
                }
                if (vdrEmployee.IsNull("strCISError"))
                {
                    rcmd.Parameters.Add("@strCISError", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCISError", SqlDbType.NVarChar).Value = vdrEmployee.strCISError;
                }
                if (vdrEmployee.IsNull("strCISStatus"))
                {
                    rcmd.Parameters.Add("@strCISStatus", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCISStatus", SqlDbType.NVarChar).Value = vdrEmployee.strCISStatus;
                }
                // strCompanyRegistrationNumber, strTradingName and strVATNumber are text and fall
                // back to an empty string, unlike dblPartnershipUTR and dblSubContractorUTR, which
                // are Float and fall back to 0.
                if (vdrEmployee.IsNull("strCompanyRegistrationNumber"))
                {
                    rcmd.Parameters.Add("@strCompanyRegistrationNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCompanyRegistrationNumber", SqlDbType.NVarChar).Value = vdrEmployee.strCompanyRegistrationNumber;
                }
                // strCurTaxCode is passed with no trimming or case change, so a stored value with
                // a trailing space keeps that space when sent.
                if (vdrEmployee.IsNull("strCurTaxCode"))
                {
                    rcmd.Parameters.Add("@strCurTaxCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCurTaxCode", SqlDbType.NVarChar).Value = vdrEmployee.strCurTaxCode;
                }
                if (vdrEmployee.IsNull("strEmailAddress"))
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmailAddress", SqlDbType.NVarChar).Value = vdrEmployee.strEmailAddress;
                }
                if (vdrEmployee.IsNull("strForeignCountry"))
                {
                    rcmd.Parameters.Add("@strForeignCountry", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForeignCountry", SqlDbType.NVarChar).Value = vdrEmployee.strForeignCountry;
                }
                // strForenames and strSurname are separate parameters; a null in either one
                // replaces only that one, so a row with just a surname sends an empty
                // @strForenames.
                if (vdrEmployee.IsNull("strForenames"))
                {
                    rcmd.Parameters.Add("@strForenames", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForenames", SqlDbType.NVarChar).Value = vdrEmployee.strForenames;
                }
                if (vdrEmployee.IsNull("strHRVerificatioNo"))
                {
                    rcmd.Parameters.Add("@strHRVerificatioNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strHRVerificatioNo", SqlDbType.NVarChar).Value = vdrEmployee.strHRVerificatioNo;
                }
                if (vdrEmployee.IsNull("strIRPRNumber"))
                {
                    rcmd.Parameters.Add("@strIRPRNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strIRPRNumber", SqlDbType.NVarChar).Value = vdrEmployee.strIRPRNumber;
                }
                // strNINumber travels as NVarChar text, not as a number type, so leading zeros and
                // letters in the stored string are kept exactly.
                if (vdrEmployee.IsNull("strNINumber"))
                {
                    rcmd.Parameters.Add("@strNINumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNINumber", SqlDbType.NVarChar).Value = vdrEmployee.strNINumber;
                }
                // strNormalHoursWorked is a text column, so it falls back to an empty string
                // rather than to 0 like the Float hours column dblStdHours.
                if (vdrEmployee.IsNull("strNormalHoursWorked"))
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNormalHoursWorked", SqlDbType.NVarChar).Value = vdrEmployee.strNormalHoursWorked;
                }
                if (vdrEmployee.IsNull("strOptoutRef"))
                {
                    rcmd.Parameters.Add("@strOptoutRef", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strOptoutRef", SqlDbType.NVarChar).Value = vdrEmployee.strOptoutRef;
                }
                if (vdrEmployee.IsNull("strPartnershipName"))
                {
                    rcmd.Parameters.Add("@strPartnershipName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPartnershipName", SqlDbType.NVarChar).Value = vdrEmployee.strPartnershipName;
                }
                if (vdrEmployee.IsNull("strPassportNo"))
                {
                    rcmd.Parameters.Add("@strPassportNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPassportNo", SqlDbType.NVarChar).Value = vdrEmployee.strPassportNo;
                }
                // strPhoneNumber2 is not filled from strPhoneNumber when null; it becomes an empty
                // string on its own.
                if (vdrEmployee.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.NVarChar).Value = vdrEmployee.strPhoneNumber;
                }
                if (vdrEmployee.IsNull("strPhoneNumber2"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber2", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber2", SqlDbType.NVarChar).Value = vdrEmployee.strPhoneNumber2;
                }
                // strPostcode is passed as stored, with no formatting, spacing or upper-casing
                // applied before it is sent.
                if (vdrEmployee.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.NVarChar).Value = vdrEmployee.strPostcode;
                }
                if (vdrEmployee.IsNull("strStaffNo"))
                {
                    rcmd.Parameters.Add("@strStaffNo", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strStaffNo", SqlDbType.NVarChar).Value = vdrEmployee.strStaffNo;
                }
                if (vdrEmployee.IsNull("strSubcontractorVerificationNumber"))
                {
                    rcmd.Parameters.Add("@strSubcontractorVerificationNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSubcontractorVerificationNumber", SqlDbType.NVarChar).Value = vdrEmployee.strSubcontractorVerificationNumber;
                }
                if (vdrEmployee.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSurname", SqlDbType.NVarChar).Value = vdrEmployee.strSurname;
                }
                if (vdrEmployee.IsNull("strTradingName"))
                {
                    rcmd.Parameters.Add("@strTradingName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTradingName", SqlDbType.NVarChar).Value = vdrEmployee.strTradingName;
                }
                // Last block: after it runs, rcmd holds one parameter for each column tested
                // above, plus @lngPK for an Update, and none of them is DBNull.
                if (vdrEmployee.IsNull("strVATNumber"))
                {
                    rcmd.Parameters.Add("@strVATNumber", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVATNumber", SqlDbType.NVarChar).Value = vdrEmployee.strVATNumber;
                }
            }
            catch (SqlException err)
            {
                // Both catch blocks behave the same; SqlException comes first because C# rejects a
                // catch for a derived type placed after a catch for its base type.
                blnFunctionOK = false;
                // Rethrowing hands the exception to the caller, so on failure the return below is
                // never reached, and the caller sees the exception rather than false.
                throw err;
            }
            catch (Exception err)
            {
                blnFunctionOK = false;
                throw err;
            }

            // Returns true on every normal exit.
            return blnFunctionOK;
        }
    }
}
