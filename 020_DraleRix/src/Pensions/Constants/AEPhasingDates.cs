using System;

namespace DraleRix.Pensions.Constants
{
    /// <summary>
    /// The days the statutory minimum auto-enrolment contributions step up: the second phase
    /// starts on 6 April 2018 and the third on 6 April 2019.
    /// </summary>
    public class AEPhasingDates
    {
        public static readonly DateTime dtmFIRST_PHASING_PERIOD = new DateTime(2018, 4, 6);
        public static readonly DateTime dtmSECOND_PHASING_PERIOD = new DateTime(2019, 4, 6);
    }
}
