/*
 * Lists the steps an activity can carry out, covering updates, payroll, payslips, reports and
 * submissions.
 */
namespace DraleRix.WorkManagement.Enums
{
    public enum ActivityAction
    {
        /// <summary>
        /// Has value zero, so an unset action reads as None.
        /// </summary>
        None,
        RetrievePortalUpdates,
        RetrievePensionUpdates,
        ImportPayFromCSVTimesheet,
        ProcessPayroll,
        ProcessBACSExport,
        PrintPayslips,
        EmailPayslips,
        RunAutomatedReports,
        PublishPayrollOnPortal,
        SubmitFPS,
        SubmitEPS,
        Submit_New_Members,
        Submit_Contributions
    }
}
