using DraleRix.Payroll.Enums;
using System;
using System.Windows.Forms;

namespace DraleRix.Payroll
{

    /// <summary>
    /// Module to contain pay frequency functions.
    /// </summary>
    public class clsPayFrequency
    {
        #region PROPERTIES

        public RadioButton radMonthly { get; set; }
        public RadioButton radWeekly { get; set; }
        public RadioButton rad2Weekly { get; set; }
        public RadioButton rad4Weekly { get; set; }

        #endregion

        /// <summary>
        /// This function gets the text value of the pay frequency from the enum.
        /// </summary>
        /// <param name="venmPayFrequency">The enum value of the pay frequency.</param>
        /// <param name="rstrPayFrequencyDescription">The returning value of the pay frequency.</param>
        /// <returns>True if completed successfully.</returns>
        public bool GetPayFrequencyDescriptionFromEnum(PayFrequency venmPayFrequency, ref string rstrPayFrequencyDescription)
        {
            bool blnReturn = false;

            switch (venmPayFrequency)
            {
                // None is reported as "Monthly", the same as the default used when a description
                // is parsed.
                case Enums.PayFrequency.PayFrequencyNone:
                    rstrPayFrequencyDescription = "Monthly";
                    break;
                case Enums.PayFrequency.PayFrequencyMonthly:
                    rstrPayFrequencyDescription = "Monthly";
                    break;
                case Enums.PayFrequency.PayFrequencyWeekly:
                    rstrPayFrequencyDescription = "Weekly";
                    break;
                case Enums.PayFrequency.PayFrequency2Weekly:
                    rstrPayFrequencyDescription = "2-weekly";
                    break;
                case Enums.PayFrequency.PayFrequency4Weekly:
                    rstrPayFrequencyDescription = "4-weekly";
                    break;
                case Enums.PayFrequency.PayFrequencyQuarterly:
                    rstrPayFrequencyDescription = "Quarterly";
                    break;
                case Enums.PayFrequency.PayFrequencyHalfYearly:
                    rstrPayFrequencyDescription = "Half-Yearly";
                    break;
                case Enums.PayFrequency.PayFrequencyAnnually:
                    rstrPayFrequencyDescription = "Annual";
                    break;
            }

            // Always true. An enum value not listed here leaves rstrPayFrequencyDescription
            // unchanged.
            blnReturn = true;

            return blnReturn;

        }

        /// <summary>
        /// This function retursn pay frequency enum based on the form controls.
        /// </summary>
        /// <param name="vobjPayFrequency">The submitted pay frequency object.</param>
        /// <param name="rintenumPayFrequency">The returning pay frequency.</param>
        /// <returns>True if completed successfully.</returns>
        public bool GetPayFrequencyEnumFromControls(clsPayFrequency vobjPayFrequency, ref PayFrequency rintenumPayFrequency)
        {
            bool blnReturn = false;

            try
            {
                // Weekly options are checked first and Monthly is the fallback, so the monthly
                // button itself is never read. If more than one is checked, the earlier one wins,
                // and a null button throws.
                if (vobjPayFrequency.radWeekly.Checked)
                {
                    rintenumPayFrequency = PayFrequency.PayFrequencyWeekly;
                }
                else if (vobjPayFrequency.rad2Weekly.Checked)
                {
                    rintenumPayFrequency = PayFrequency.PayFrequency2Weekly;
                }
                else if (vobjPayFrequency.rad4Weekly.Checked)
                {
                    rintenumPayFrequency = PayFrequency.PayFrequency4Weekly;
                }
                else
                {
                    rintenumPayFrequency = PayFrequency.PayFrequencyMonthly;
                }

                blnReturn = true;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;

        }

        /// <summary>
        /// This function gets the enum value of the pay frequency provided.
        /// </summary>
        /// <param name="strPayFrequencyDescription">The descriptive text of the pay frequency variable desired.</param>
        /// <param name="rintenumPayFrequency">The return value of the enum equal to the pay frequency selected.</param>
        /// <returns>True if completed successfully.</returns>
        public bool GetPayFrequencyEnumFromDescription(string strPayFrequencyDescription, bool vblnIncludeAlternativeMonthlyPayFrequencies, ref PayFrequency rintenumPayFrequency)
        {
            bool blnReturn = true;

            try
            {
                // If the alternative monthly frequency settings are flagged then we can consider quarterly/half yearly/annual as pay frequencies which is required if we're calculating student loans.
                if (vblnIncludeAlternativeMonthlyPayFrequencies)
                {
                    // This switch has no default, so an unknown description leaves
                    // rintenumPayFrequency unchanged and still returns true. Matching is
                    // case-sensitive.
                    switch (strPayFrequencyDescription)
                    {
                        case "Monthly":
                            rintenumPayFrequency = PayFrequency.PayFrequencyMonthly;
                            break;
                        case "Weekly":
                            rintenumPayFrequency = PayFrequency.PayFrequencyWeekly;
                            break;
                        case "2-weekly":
                            rintenumPayFrequency = PayFrequency.PayFrequency2Weekly;
                            break;
                        case "4-weekly":
                            rintenumPayFrequency = PayFrequency.PayFrequency4Weekly;
                            break;
                        case "Quarterly":
                            rintenumPayFrequency = PayFrequency.PayFrequencyQuarterly;
                            break;
                        case "Half-Yearly":
                            rintenumPayFrequency = PayFrequency.PayFrequencyHalfYearly;
                            break;
                        case "Annual":
                            rintenumPayFrequency = PayFrequency.PayFrequencyAnnually;
                            break;
                    }
                }
                else
                {
                    // Just set weekly, monthly and 2/4-weekly as valid. Everything else should be monthly.
                    switch (strPayFrequencyDescription)
                    {
                        // Quarterly, Half-Yearly, Annual and any unknown text all collapse to
                        // Monthly here.
                        case "Weekly":
                            rintenumPayFrequency = PayFrequency.PayFrequencyWeekly;
                            break;
                        case "2-weekly":
                            rintenumPayFrequency = PayFrequency.PayFrequency2Weekly;
                            break;
                        case "4-weekly":
                            rintenumPayFrequency = PayFrequency.PayFrequency4Weekly;
                            break;
                        default:
                            rintenumPayFrequency = PayFrequency.PayFrequencyMonthly;
                            break;
                    }

                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnReturn;
        }

        private bool CheckPayFrequencyWeeklyIncrements(string strPayFrequency)
        {
            // The check is case-insensitive, so "2-Weekly" and "2-weekly" both match.
            if (strPayFrequency.ToUpper().Contains("WEEK"))
            {
                // strPayFrequency is either Weekly/2-Weekly/4-Weekly
                return true;
            }
            else
            {
                // Assume monthly as there is only going to be two possible outcomes - W or M
                return false;
            }
        }
    }
}
