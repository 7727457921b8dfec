using global::System;
using global::System.Collections;
using global::System.Diagnostics;
using global::System.Drawing;
using global::System.Runtime.CompilerServices;
using global::System.Runtime.InteropServices;
using global::Microsoft.VisualBasic;
using global::Microsoft.VisualBasic.CompilerServices;

namespace CALLENEX
{
    public partial class PAYEX : PAYEX._PAYEX
    {
        /// <summary>
        /// Values run from 1 to 10 with no zero member, so a default or unset value of 0 matches no
        /// band.
        /// </summary>
        public enum enumNIBandInfoByTaxYear
        {
            Yr_2015_2016_Onwards_Band1_LEL = 1,
            Yr_2015_2016_Onwards_Band2_PT = 2,
            Yr_2015_2016_Onwards_Band3_ST = 3,
            Yr_2015_2016_Onwards_Band4_UAP = 4,
            Yr_2015_2016_Onwards_Band5_UEL = 5,
            Yr_2011_2012_To_2014_2015_Band1_LEL = 6,
            /// <summary>
            /// In these years ST sits at band 2 and PT at band 3, the reverse of the 2015-2016
            /// order, so band numbers do not map across year groups.
            /// </summary>
            Yr_2011_2012_To_2014_2015_Band2_ST = 7,
            Yr_2011_2012_To_2014_2015_Band3_PT = 8,
            Yr_2011_2012_To_2014_2015_Band4_UAP = 9,
            Yr_2011_2012_To_2014_2015_Band5_UEL = 10
        }

        private enum qgPayFrequencyEnum
        {
            /// <summary>
            /// Declared first, so it holds 0 and is the default for an unset field.
            /// </summary>
            qgPayFrequencyNone,
            qgPayFrequencyMonthly,
            qgPayFrequencyWeekly,
            qgPayFrequency2Weekly,
            qgPayFrequency4Weekly,
            qgPayFrequencyQuarterly,
            qgPayFrequencyHalfYearly,
            qgPayFrequencyAnnually
        }

        private enum qgenmStudentLoanPlanType
        {
            /// <summary>
            /// Plan type 1 holds 0, so an unset value reads as plan type 1.
            /// </summary>
            qgenmStudentLoanPlanType1,
            qgenmStudentLoanPlanType2
        }
    }
}
