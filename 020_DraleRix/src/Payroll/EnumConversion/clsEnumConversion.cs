using System;
using DraleRix.Payroll.Enums;
using DraleRix.Pensions.Enums;
using DraleRix.Reports.Enums;
using static DraleRix.Generic.Enums;

namespace DraleRix.Payroll.EnumConversion
{
    /// <summary>
    /// Turns enum values into the text the callers store or display: the member name. A value
    /// that is no member returns false and leaves the text as it was.
    /// </summary>
    public class clsEnumConversion
    {
        public bool GetAuditCategoryFromEnum(AuditCategory venmAuditCategory, ref string rstrAuditCategory)
        {
            return GetName(venmAuditCategory, ref rstrAuditCategory);
        }

        public bool GetAuditSubCategoryFromEnum(AuditSubCategory venmAuditSubCategory, ref string rstrAuditSubCategory)
        {
            return GetName(venmAuditSubCategory, ref rstrAuditSubCategory);
        }

        /// <summary>
        /// The status text leads the audit file name, and "Unsubmitted" is the text that
        /// clsAudit.RenamePendingXML replaces.
        /// </summary>
        public bool GetSubmissionStatusFromEnum(SubmissionStatus venmSubmissionStatus, ref string rstrSubmissionStatus)
        {
            return GetName(venmSubmissionStatus, ref rstrSubmissionStatus);
        }

        public bool GetAccountTypeFromEnum(AccountType venmAccountType, ref string rstrAccountType)
        {
            return GetName(venmAccountType, ref rstrAccountType);
        }

        public bool GetGlobalAutomatedReportActionFromEnum(GlobalAutomatedReportAction venmAction, ref string rstrAction)
        {
            return GetName(venmAction, ref rstrAction);
        }

        public bool GetGlobalAutomatedReportRecipientFromEnum(ReportType venmRecipient, ref string rstrRecipient)
        {
            return GetName(venmRecipient, ref rstrRecipient);
        }

        /// <summary>
        /// The step between two pay dates in the frequency's own unit: weeks for weekly, 2-weekly
        /// and 4-weekly (1, 2, 4), months for monthly, quarterly, half-yearly and annual (1, 3, 6,
        /// 12). Other frequencies return false.
        /// </summary>
        public bool GetIncrementFromPayFrequencyEnum(PayFrequency venmPayFrequency, ref int rintIncrement)
        {
            switch (venmPayFrequency)
            {
                case PayFrequency.Weekly:
                case PayFrequency.Monthly:
                    rintIncrement = 1;
                    return true;
                case PayFrequency.TwoWeekly:
                    rintIncrement = 2;
                    return true;
                case PayFrequency.FourWeekly:
                    rintIncrement = 4;
                    return true;
                case PayFrequency.Quarterly:
                    rintIncrement = 3;
                    return true;
                case PayFrequency.HalfYearly:
                    rintIncrement = 6;
                    return true;
                case PayFrequency.Annual:
                    rintIncrement = 12;
                    return true;
                default:
                    return false;
            }
        }

        private static bool GetName(Enum venmValue, ref string rstrName)
        {
            if (!Enum.IsDefined(venmValue.GetType(), venmValue))
            {
                return false;
            }

            rstrName = venmValue.ToString();
            return true;
        }
    }
}
