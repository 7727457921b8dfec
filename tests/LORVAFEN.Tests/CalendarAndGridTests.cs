/*
 * Checks that clsMonthCalendar lists pay dates back from a start date for one frequency, then
 * keeps only the dates shared by every frequency added so far. It also checks clsDataGridView's
 * layout of the company grid and its colouring of warning rows. The assembly attribute turns off
 * parallel runs for every test in this assembly.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using BELNETIX;
using DraleRix.Payroll.Enums;
using Xunit;

// The WinForms controls of these tests are made one test at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace LORVAFEN.Tests
{
    /// <summary>
    /// The pay-reference dates that all of a company's pay frequencies share, worked back from a
    /// start date to the first calendar's first day, and the company grid's layout.
    /// </summary>
    public class CalendarAndGridTests
    {
        /// <summary>
        /// MinDate of 1 January 2016 is how far back the date lists can reach; the four-weekly list
        /// ends at 15 January because the next step back would fall before it.
        /// </summary>
        private static clsMonthCalendar NewCalendar()
        {
            clsMonthCalendar objCalendar = new clsMonthCalendar();
            objCalendar.CalControl1 = new MonthCalendar();
            objCalendar.CalControl1.MinDate = new DateTime(2016, 1, 1);
            return objCalendar;
        }

        [Fact]
        public void Common_dates_are_those_that_every_pay_frequency_shares()
        {
            clsMonthCalendar objCalendar = NewCalendar();
            List<DateTime> lstDates = new List<DateTime>();

            // lstDatesWithOnePayFrequency holds the dates of the frequency just added, which is
            // six dates for monthly from 1 July.
            Assert.True(objCalendar.AddDatesToList(new DateTime(2016, 7, 1), PayFrequency.Monthly));
            Assert.Equal(6, objCalendar.lstDatesWithOnePayFrequency.Count);
            // 1 July and 1 April 2016 are Fridays, thirteen weeks apart.
            Assert.True(objCalendar.AddDatesToList(new DateTime(2016, 7, 1), PayFrequency.Weekly));
            // Only the dates that both the monthly and weekly lists contain are returned, latest
            // first.
            Assert.True(objCalendar.ReturnListOfDates(ref lstDates));
            Assert.Equal(new[] { new DateTime(2016, 7, 1), new DateTime(2016, 4, 1) }, lstDates);

            // A frequency that meets none of those dates breaks the alignment.
            Assert.False(objCalendar.AddDatesToList(new DateTime(2016, 7, 2), PayFrequency.Weekly));
        }

        [Theory]
        [InlineData(PayFrequency.FourWeekly)]
        [InlineData(PayFrequency.FourWeeklyEvenDate)]
        public void Four_weekly_dates_step_back_28_days(PayFrequency venmPayFrequency)
        {
            clsMonthCalendar objCalendar = NewCalendar();

            // Both four-weekly kinds produce the same list from this start date.
            Assert.True(objCalendar.AddDatesToList(new DateTime(2016, 7, 1), venmPayFrequency));

            // Each date is 28 days before the one before it, for example 1 July minus 28 days is 3
            // June.
            Assert.Equal(new[] { new DateTime(2016, 7, 1), new DateTime(2016, 6, 3), new DateTime(2016, 5, 6), new DateTime(2016, 4, 8),
                                 new DateTime(2016, 3, 11), new DateTime(2016, 2, 12), new DateTime(2016, 1, 15) },
                         objCalendar.lstDatesWithOnePayFrequency);
        }

        [Fact]
        public void Company_grid_shows_a_tick_box_and_the_name_across_its_width()
        {
            // The grid sits on a form, and the using block disposes the form and its grid at the
            // end.
            using (Form frmHost = new Form())
            {
                DataGridView dgv = new DataGridView { Width = 400 };
                frmHost.Controls.Add(dgv);
                dstCompanyKeyFields.vwCompanyKeyFieldsDataTable dtCompanies = new dstCompanyKeyFields.vwCompanyKeyFieldsDataTable();
                // The values are given in column order: the company key, then the name.
                dtCompanies.Rows.Add(1, "Acme Ltd");
                dtCompanies.Rows.Add(2, "Busy Ltd");
                clsDataGridView objGrid = new clsDataGridView { dgvControl = dgv };

                Assert.True(objGrid.PopulateCompanyKeyFields(objGrid, dtCompanies));

                // The tick column comes first at width 40, the name takes the remaining 360 of the
                // 400, the key column is hidden, and there are two data rows once the new-row
                // placeholder is subtracted.
                Assert.Equal(new object[] { 0, 40, 360, false, 2 }, new object[] { dgv.Columns["colSelect"].DisplayIndex,
                    dgv.Columns["colSelect"].Width, dgv.Columns["strCompanyName"].Width, dgv.Columns["lngPKCompany"].Visible, dgv.Rows.Count - (dgv.AllowUserToAddRows ? 1 : 0) });
            }
        }

        [Fact]
        public void Unticked_warning_row_of_a_multi_select_grid_is_drawn_red_with_its_warning()
        {
            using (Form frmHost = new Form())
            {
                // With AllowUserToAddRows off, the grid holds only the two rows added below.
                DataGridView dgv = new DataGridView { MultiSelect = true, AllowUserToAddRows = false };
                frmHost.Controls.Add(dgv);
                dgv.Columns.Add(new DataGridViewCheckBoxColumn { Name = "colSelect" });
                dgv.Columns.Add("strWarning", "Warning");
                dgv.Columns.Add(new DataGridViewImageColumn { Name = "colView" });
                dgv.Rows.Add(false, "No pension scheme", null);
                dgv.Rows.Add(true, "No pension scheme", null);

                // The method is non-public, so it is found by reflection with its exact
                // DataGridView parameter list and invoked on a new instance.
                typeof(clsDataGridView).GetMethod("SetWarningDataGridRowColor", BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { typeof(DataGridView) }, null)
                    .Invoke(new clsDataGridView(), new object[] { dgv });

                // The unticked row gets a #FDD1D1 background and the tooltip "Warning:", a line
                // break and the warning text; the ticked row gets ControlDark.
                Assert.Equal(ColorTranslator.FromHtml("#FDD1D1"), dgv.Rows[0].DefaultCellStyle.BackColor);
                Assert.Equal("Warning:" + Environment.NewLine + "No pension scheme", dgv.Rows[0].Cells["strWarning"].ToolTipText);
                Assert.Equal(SystemColors.ControlDark, dgv.Rows[1].DefaultCellStyle.BackColor);
            }
        }
    }
}
