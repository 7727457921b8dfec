/*
 * Exposes one public integer constant for payroll code to read.
 */
namespace DraleRix.Payroll
{
    public class clsApprenticeLevy
    {
        /// <summary>
        /// Const values are copied into calling assemblies, so rebuild callers after changing it.
        /// </summary>
        public const int intAnnualPayBill = 2800000;
    }
}
