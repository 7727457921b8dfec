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

        // Figures of each tax year held, from 2010/11 (index 0) to 2016/17 (index 6).
        private static readonly int[] mint_PERSONAL_ALLOWANCE = { 6475, 7475, 8105, 9440, 10000, 10600, 11000 };
        private static readonly int[] mint_BASIC_RATE_BAND = { 37400, 35000, 34370, 32010, 31865, 31785, 32000 };
        private const int mint_HIGHER_RATE_LIMIT = 150000;
        private static readonly double[] mdbl_ADDITIONAL_RATE = { 50, 50, 50, 45, 45, 45, 45 };

        /// <summary>
        /// NI thresholds LEL, PT, ST, UAP, UEL: weekly, then monthly, then annual. 2016/17 has no
        /// UAP; it is held at the UEL.
        /// </summary>
        private static readonly int[,] mint_NI_THRESHOLDS = {
            { 97, 110, 110, 770, 844, 421, 476, 476, 3337, 3656, 5044, 5715, 5715, 40040, 43875 },
            { 102, 139, 136, 770, 817, 442, 602, 589, 3337, 3540, 5304, 7225, 7072, 40040, 42475 },
            { 107, 146, 144, 770, 817, 464, 634, 624, 3337, 3540, 5564, 7605, 7488, 40040, 42475 },
            { 109, 149, 148, 770, 797, 473, 646, 641, 3337, 3454, 5668, 7755, 7696, 40040, 41450 },
            { 111, 153, 153, 770, 805, 481, 663, 663, 3337, 3489, 5772, 7956, 7956, 40040, 41865 },
            { 112, 155, 156, 770, 815, 486, 672, 676, 3337, 3532, 5824, 8060, 8112, 40040, 42385 },
            { 112, 155, 156, 827, 827, 486, 672, 676, 3583, 3583, 5824, 8060, 8112, 43000, 43000 } };

        /// <summary>
        /// NI rates (%): employee main, reduced (married women), above the UEL (and deferred);
        /// employer; contracted-out rebates employee and employer for salary-related schemes
        /// (COSR, to 2015/16) and for money-purchase schemes (COMP, to 2011/12).
        /// </summary>
        private static readonly double[,] mdbl_NI_RATES = {
            { 11, 4.85, 1, 12.8, 1.6, 3.7, 1.6, 1.4 },
            { 12, 5.85, 2, 13.8, 1.6, 3.7, 1.6, 1.4 },
            { 12, 5.85, 2, 13.8, 1.4, 3.4, 0, 0 },
            { 12, 5.85, 2, 13.8, 1.4, 3.4, 0, 0 },
            { 12, 5.85, 2, 13.8, 1.4, 3.4, 0, 0 },
            { 12, 5.85, 2, 13.8, 1.4, 3.4, 0, 0 },
            { 12, 5.85, 2, 13.8, 0, 0, 0, 0 } };

        // Auto-enrolment earnings trigger: annual, weekly, monthly. Auto-enrolment began in 2012/13.
        private static readonly int[,] mint_AE_TRIGGER = { { 0, 0, 0 }, { 0, 0, 0 }, { 8105, 156, 676 }, { 9440, 182, 787 }, { 10000, 192, 833 }, { 10000, 192, 833 }, { 10000, 192, 833 } };
        private static readonly int[] mint_SLOAN_PLAN1_THRESHOLD = { 15000, 15795, 15795, 16365, 16910, 17335, 17495 };
        private static readonly decimal[] mdec_SSP_RATE = { 79.15m, 81.60m, 85.85m, 86.70m, 87.55m, 88.45m, 88.45m };
        // The flat weekly rate of SMP, SAP, SPP, ASPP and ShPP.
        private static readonly decimal[] mdec_STATUTORY_FLAT_RATE = { 124.88m, 128.73m, 135.45m, 136.78m, 138.18m, 139.58m, 139.58m };

        /// <summary>
        /// Minimum wage per hour before and after the October uprating: adult (22 and over until
        /// October 2010, then 21 and over), 18-21 (then 18-20), 16-17, apprentice, national living
        /// wage (25 and over, from April 2016).
        /// </summary>
        private static readonly decimal[,] mdec_NMW = {
            { 5.80m, 4.83m, 3.57m, 0m, 0m, 5.93m, 4.92m, 3.64m, 2.50m, 0m },
            { 5.93m, 4.92m, 3.64m, 2.50m, 0m, 6.08m, 4.98m, 3.68m, 2.60m, 0m },
            { 6.08m, 4.98m, 3.68m, 2.60m, 0m, 6.19m, 4.98m, 3.68m, 2.65m, 0m },
            { 6.19m, 4.98m, 3.68m, 2.65m, 0m, 6.31m, 5.03m, 3.72m, 2.68m, 0m },
            { 6.31m, 5.03m, 3.72m, 2.68m, 0m, 6.50m, 5.13m, 3.79m, 2.73m, 0m },
            { 6.50m, 5.13m, 3.79m, 2.73m, 0m, 6.70m, 5.30m, 3.87m, 3.30m, 0m },
            { 6.70m, 5.30m, 3.87m, 3.30m, 7.20m, 6.95m, 5.55m, 4.00m, 3.40m, 7.20m } };
    }
}
