/*
 * Recurrence patterns: weekly, or monthly on the last day, a set day number, or a weekday within a
 * week.
 */
namespace DraleRix.WorkManagement.Enums
{
    public enum ActivityRecurringType
    {
        Weekly_Standard = 1,
        Monthly_Last_Day_Of_Month = 2,
        Monthly_Specific_Day_Number_In_Month = 3,
        Monthly_Specific_Day_Within_Week_Of_Month = 4
    }
}
