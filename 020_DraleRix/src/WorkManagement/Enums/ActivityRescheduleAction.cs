namespace DraleRix.WorkManagement.Enums
{
    /// <summary>
    /// Do_Nothing is zero, so an unset field means no move. Values are explicit, so adding members
    /// cannot shift the existing numbers.
    /// </summary>
    public enum ActivityRescheduleAction
    {
        /// <summary>
        /// Will occur on the day originally specified for the activity (or the next day the activity is valid for)
        /// </summary>
        Do_Nothing = 0,
        /// <summary>
        /// Will occur on or before the day the the activity is valid for
        /// </summary>
        Bring_Forward = 1,
        /// <summary>
        /// Will occur on or after the day the activity is valid for
        /// </summary>
        Move_Back = 2,
        /// <summary>
        /// Usually used to perform payroll at a given date before or after the payslip date.
        /// </summary>
        Move_Relative_To_Payslip_Date = 3
    }
}
