namespace BELNETIX
{
    /// <summary>
    /// Enumerations of the data layer. Members are those that callers name; the values follow the
    /// order of declaration, except the activity columns', which take DraleRix's numbers for them.
    /// </summary>
    public class clsEnum
    {
        /// <summary>
        /// Which statement a parameter class fills: only Update sends the key.
        /// </summary>
        public enum enmSQLOperation
        {
            Insert,
            Update
        }

        public enum enmCompanyKeyFieldsOrder
        {
            CompanyName_Asc
        }

        public enum enmDivisionKeyFieldsOrder
        {
            DivisionName_Asc
        }

        public enum enmUserKeyFieldsOrder
        {
            enmLastnameFirstnameUsername
        }

        public enum enmRecurringType
        {
            enmWeeklyOnSetDays = 1
        }

        public enum enmProgress
        {
            enmNotYetStarted = 1
        }

        public enum enmState
        {
            enmNew = 1
        }

        public enum enmDayOfWeek
        {
            enmTuesday = 2
        }

        public enum enmWeekInMonth
        {
            enmSecond = 2
        }
    }
}
