/*
 * Runs the PAYEX calculations Tax, NIC, Pension and SMPRATES with no PIN or with PINs that fail
 * the registration check. Each test asserts that the call sets PAYErr to 99 and leaves its outputs
 * at zero or empty. Some tests set PAYErr to 32767 first, so the 99 shows that the call itself
 * wrote the error and did not keep the earlier value.
 */
using System;
using Xunit;

namespace CALLENEX.Tests
{
    /// <summary>
    /// Every calculation the callers use begins with the registration check; with the callers'
    /// placeholder PINs it fails (PAYErr 99) and nothing is calculated.
    /// </summary>
    public class RegistrationTests
    {
        [Fact]
        public void Tax_as_the_migration_calls_it_gives_no_emergency_code()
        {
            // 003_ZenbeFen/src/modProcessing.EmployeeTaxYearAndPensionExportLookups.vb: no PIN is set.
            PAYEX objPAYE = new PAYEX();
            objPAYE.PAYErr = 32767;
            objPAYE.PayDate = 200;
            objPAYE.TaxYear = 2016;
            objPAYE.Tax();
            // With no PIN assigned at all, the check fails in the same way as with a wrong PIN,
            // giving 99.
            Assert.Equal(99, objPAYE.PAYErr);
            Assert.True(string.IsNullOrEmpty(objPAYE.EmergencyTaxCode));
            Assert.Equal(0m, objPAYE.TaxTP);
        }

        [Fact]
        public void NIC_calculates_nothing()
        {
            PAYEX objPAYE = new PAYEX();
            objPAYE.PIN = "YOUR-QPAYE-PIN";
            objPAYE.TaxYear = 2016;
            objPAYE.PayFreq = "M";
            objPAYE.NICode = "A";
            // A monthly pay of 3000 with category A is set, yet all three NI figures stay 0, so
            // none of the NI calculation ran.
            objPAYE.BasicPay = 3000m;
            objPAYE.NIC();
            Assert.Equal(99, objPAYE.PAYErr);
            Assert.Equal(new[] { 0m, 0m, 0m }, new[] { objPAYE.NIEE, objPAYE.NIER, objPAYE.TotNI });
        }

        [Theory]
        [InlineData("YOUR_PAYE_PIN", "2015-2016", false)] // 012_CALDATIX/src/clsPensionFund.cs
        [InlineData("YOUR-QPAYE-PIN", "2016-2017", true)] // 001_AutoEnrolmentControlCentre/src/clsReport.cs
        public void Pension_gives_no_auto_enrolment_thresholds(string vstrPIN, string vstrTaxYear, bool vblnPresetErr)
        {
            PAYEX objPAYEX = new PAYEX();
            objPAYEX.PIN = vstrPIN;
            // TaxYear takes the first four characters, so "2015-2016" gives 2015 and "2016-2017"
            // gives 2016.
            objPAYEX.TaxYear = short.Parse(vstrTaxYear.Substring(0, 4));
            // Only the second case presets PAYErr, so the 99 is shown both on a fresh object and
            // over an earlier value.
            if (vblnPresetErr)
            {
                objPAYEX.PAYErr = 32767;
            }
            objPAYEX.Pension();
            Assert.Equal(99, objPAYEX.PAYErr);
            // The thresholds are doubles, so the expected array uses 0d rather than the decimal 0m
            // of the other tests.
            Assert.Equal(new[] { 0d, 0d, 0d, 0d }, new[] { objPAYEX.WorkplacePensionAutoEnroleTriggerMonthly, objPAYEX.WorkplacePensionQualEarnLETWeekly, objPAYEX.WorkplacePensionQualEarnUETMonthly, objPAYEX.WorkplacePensionQualEarnUETAnnually });
        }

        [Fact]
        public void SMPRATES_as_the_PAYE_helper_calls_it_gives_no_rates()
        {
            // 012_CALDATIX/src/clsPAYEHelper.cs
            PAYEX objPayeLib = new PAYEX();
            objPayeLib.PIN = "YOUR-PAYE-PIN";
            // Convert.ToInt16 on "2015" gives the same 2015 that short.Parse gives in the Pension
            // test.
            objPayeLib.TaxYear = Convert.ToInt16("2015-2016".Substring(0, 4));
            objPayeLib.SMPRATES();
            Assert.Equal(99, objPayeLib.PAYErr);
            Assert.Equal(new[] { 0m, 0m, 0m, 0m }, new[] { objPayeLib.SMPSERReclaim, objPayeLib.SMPSERNIComp, objPayeLib.SMPNoSERReclaim, objPayeLib.SMPNoSERNIComp });
        }

        [Fact]
        public void A_PIN_of_the_issued_form_without_the_issuers_signature_is_refused()
        {
            // Right product, tax years and shape: only the signature, which cannot be verified
            // here, stands between it and a calculation.
            PAYEX objPAYE = new PAYEX();
            // Base64 of 256 bytes is 86 groups of four characters, 344 in all, so the PIN has the
            // expected four dash-separated parts and a full-length tail, and is still refused.
            objPAYE.PIN = "7003-" + PAYEX.mstr_CURRENT_TAX_YEARS + "-1-" + Convert.ToBase64String(new byte[256]);
            objPAYE.TaxYear = 2016;
            objPAYE.SMPRATES();
            Assert.Equal(99, objPAYE.PAYErr);
            // SMPLower staying 0 shows that no SMP rate was loaded.
            Assert.Equal(0m, objPAYE.SMPLower);
        }
    }
}
