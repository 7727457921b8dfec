using System;

namespace LORVAFEN
{
    /// <summary>
    /// One date that clsCalendar offers for selection.
    /// </summary>
    public class clsSelectedDates
    {
        public DateTime dtmDate { get; set; }
    }
}
