using System;
using DraleRix.WorkManagement.Enums;

namespace DraleRix.WorkManagement.EnumConversion
{
    /// <summary>
    /// Conversions of the work management enums.
    /// </summary>
    public class clsEnumConversion
    {
        /// <summary>
        /// The name of the activity action stored as a number (lngenmDefaultAction, lngenmAction).
        /// A number that is no action returns false and leaves the text as it was.
        /// </summary>
        public bool GetActivityActionStringFromEnum(long vlngenmAction, ref string rstrAction)
        {
            if (vlngenmAction < int.MinValue || vlngenmAction > int.MaxValue || !Enum.IsDefined(typeof(ActivityAction), (int)vlngenmAction))
            {
                return false;
            }

            rstrAction = ((ActivityAction)vlngenmAction).ToString();
            return true;
        }
    }
}
