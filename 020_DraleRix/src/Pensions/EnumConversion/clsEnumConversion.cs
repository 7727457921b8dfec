/*
 * Turns the NEST and pension sync submission types into their member names, and maps a NEST
 * transaction status onto the payroll submission status. Each method returns false for a value it
 * cannot convert and leaves the ref argument unchanged.
 */
using System;
using DraleRix.Pensions.Enums;

namespace DraleRix.Pensions.EnumConversion
{
    /// <summary>
    /// Conversions of the pension submission enums. A value that is no member returns false.
    /// </summary>
    public class clsEnumConversion
    {
        public bool GetNESTSubmissionTypeFromEnum(NESTSubmissionType venmSubmissionType, ref string rstrSubmissionType)
        {
            // An unnamed value such as 0 fails here; without this check, ToString would hand back
            // bare digits.
            if (!Enum.IsDefined(typeof(NESTSubmissionType), venmSubmissionType))
            {
                return false;
            }

            rstrSubmissionType = venmSubmissionType.ToString();
            return true;
        }

        public bool GetPensionSyncSubmissionTypeFromEnum(PensionSyncSubmissionType venmSubmissionType, ref string rstrSubmissionType)
        {
            if (!Enum.IsDefined(typeof(PensionSyncSubmissionType), venmSubmissionType))
            {
                return false;
            }

            rstrSubmissionType = venmSubmissionType.ToString();
            return true;
        }

        /// <summary>
        /// A completed NEST transaction is a successful submission.
        /// </summary>
        public bool GetPayrollSubmissionStatusFromNestSubmissionStatus(NESTSubmissionStatus venmNestSubmissionStatus, ref SubmissionStatus renmSubmissionStatus)
        {
            switch (venmNestSubmissionStatus)
            {
                case NESTSubmissionStatus.Completed:
                    renmSubmissionStatus = SubmissionStatus.Successful;
                    return true;
                // Any status other than Completed, zero included, keeps the caller's value.
                default:
                    return false;
            }
        }
    }
}
