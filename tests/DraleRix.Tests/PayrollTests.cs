/*
 * Checks clsPayFrequency's description lookup and its reading of radio buttons, clsPension's
 * auto-enrolment contribution rates across the phasing periods, and that clsConstTaxYear's dates
 * do not depend on the culture. The class fixture provides an X display so the WinForms
 * RadioButtons can be created.
 */
using System;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;
using DraleRix.Payroll;
using DraleRix.Payroll.Enums;
using DraleRix.Pensions.Functions;
using Xunit;

namespace DraleRix.Tests
{
    /// <summary>
    /// xUnit creates DisplayFixture once, before any test in this class runs.
    /// </summary>
    public class PayrollTests : IClassFixture<DisplayFixture>
    {
        [Fact]
        public void PayFrequencyDescriptionComesFromTheLookupValue()
        {
            // The numbers are tblLUPayFrequency.lngenm as the database upgrade sets them.
            var objPayFrequency = new clsPayFrequency();
            // The enum values start at 1, so each value's expected text is at index value minus 1.
            string[] astrExpected = { "Monthly", "Weekly", "2-weekly", "4-weekly", "Quarterly", "Half-Yearly", "Annual" };

            for (int intEnm = 1; intEnm <= 7; intEnm++)
            {
                string strDescription = "";
                Assert.True(objPayFrequency.GetPayFrequencyDescriptionFromEnum((PayFrequency)intEnm, ref strDescription));
                Assert.Equal(astrExpected[intEnm - 1], strDescription);
            }
        }

        [Fact]
        public void PayFrequencyFromRadioButtons()
        {
            // The object is given its own radio buttons and then passed to itself as the source of
            // controls.
            var objPayFrequency = new clsPayFrequency
            {
                radMonthly = new RadioButton(),
                radWeekly = new RadioButton(),
                rad2Weekly = new RadioButton { Checked = true },
                rad4Weekly = new RadioButton()
            };
            PayFrequency enmPayFrequency = PayFrequency.None;

            Assert.True(objPayFrequency.GetPayFrequencyEnumFromControls(objPayFrequency, ref enmPayFrequency));
            Assert.Equal(PayFrequency.TwoWeekly, enmPayFrequency);

            // These buttons share no container, so nothing else was checked; with every button
            // cleared the call still succeeds and gives Monthly.
            objPayFrequency.rad2Weekly.Checked = false;
            Assert.True(objPayFrequency.GetPayFrequencyEnumFromControls(objPayFrequency, ref enmPayFrequency));
            Assert.Equal(PayFrequency.Monthly, enmPayFrequency);
        }

        /// <summary>
        /// The rates are employee/employer 1/1 up to 5 April 2018, 2/3 up to 5 April 2019, and 3/5
        /// from 6 April 2019. Relief at source multiplies only the employee rate by 0.8, so 2.0
        /// becomes 1.6.
        /// </summary>
        [Theory]
        [InlineData("05/04/2018", false, 1.0, 1.0)]
        [InlineData("05/04/2018", true, 0.8, 1.0)]
        [InlineData("06/04/2018", false, 2.0, 3.0)]
        [InlineData("05/04/2019", true, 1.6, 3.0)]
        [InlineData("06/04/2019", false, 3.0, 5.0)]
        [InlineData("06/04/2019", true, 2.4, 5.0)]
        public void ContributionRatesFollowThePhasingPeriods(string strDate, bool blnReliefAtSource, double dblEE, double dblER)
        {
            double dblActualEE = 0;
            double dblActualER = 0;

            Assert.True(new clsPension().GetContributionRates(DateTime.ParseExact(strDate, "dd/MM/yyyy", null), blnReliefAtSource, ref dblActualEE, ref dblActualER));
            // The comparison uses six decimal places, because results such as 0.8 come from double
            // arithmetic.
            Assert.Equal(dblEE, dblActualEE, 6);
            Assert.Equal(dblER, dblActualER, 6);
        }

        [Fact]
        public void TaxYearDatesDoNotDependOnAMonthFirstCulture()
        {
            // The thread's culture is saved so the finally block can put it back.
            CultureInfo objCulture = Thread.CurrentThread.CurrentCulture;
            try
            {
                // The dates are made when the class is first used, so make them again under US settings.
                Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");
                // TypeInitializer.Invoke runs the static constructor again, so the static date
                // fields are rebuilt under en-US.
                typeof(clsConstTaxYear).TypeInitializer.Invoke(null, null);
                // The field is read by reflection from its name, as a public static field.
                Assert.Equal(new DateTime(2016, 4, 6), typeof(clsConstTaxYear).GetField("dtmTaxYearStart").GetValue(null));
                Assert.Equal(new DateTime(2017, 4, 5), typeof(clsConstTaxYear).GetField("dtmTaxYearEnd").GetValue(null));
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = objCulture;
                // Running the static constructor again under the restored culture puts the dates
                // back for the tests that follow.
                typeof(clsConstTaxYear).TypeInitializer.Invoke(null, null);
            }
        }
    }
}
