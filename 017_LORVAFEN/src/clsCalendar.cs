using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using DraleRix.Payroll.Calendar.Enums;

namespace LORVAFEN
{
    /// <summary>
    /// A month calendar that offers the pay-reference-period dates common to all of a company's
    /// pay frequencies between dtmStartDate and dtmEndDate: it bolds them and lists them in
    /// lstSelectedDates, latest first.
    /// </summary>
    public class clsCalendar : MonthCalendar
    {
        private List<clsSelectedDates> _lstSelectedDates = new List<clsSelectedDates>();

        public DateTime dtmStartDate { get; set; }
        public DateTime dtmEndDate { get; set; }
        public int intStartMonth { get; set; }
        public int intStartMonthAdjustment { get; set; }

        public List<clsSelectedDates> lstSelectedDates
        {
            get { return _lstSelectedDates; }
        }

        public List<clsSelectedDates> SelectedDates
        {
            get { return _lstSelectedDates; }
        }

        /// <summary>
        /// A calendar in the given font size; a periods calendar shows six months, three by two.
        /// </summary>
        public clsCalendar(int vintFontSize, CalendarType venmCalendarType)
        {
            this.Font = new Font(this.Font.FontFamily, vintFontSize);
            if (venmCalendarType == CalendarType.Periods)
            {
                this.CalendarDimensions = new Size(3, 2);
            }
        }

        /// <summary>
        /// Works the dates out through clsMonthCalendar over the range dtmStartDate to dtmEndDate
        /// and offers them; rstrMessage says how the company's pay frequencies align.
        /// </summary>
        public bool PopulateListWithPRPDates(int vintPKCompany, bool vblnPRPalignedToTaxperiod, DraleRix.AutoEnrolment.Enums.PayPeriodPRPType venmPayPeriodPRPType, ref string rstrMessage)
        {
            bool blnReturnValue = true;
            clsMonthCalendar objMonthCalendar = new clsMonthCalendar();
            MonthCalendar calRange = new MonthCalendar();

            try
            {
                calRange.MinDate = dtmStartDate.Date;
                calRange.MaxDate = dtmEndDate.Date;
                objMonthCalendar.CalControl1 = calRange;
                objMonthCalendar.CalControl2 = calRange;
                objMonthCalendar.CalControl3 = calRange;
                objMonthCalendar.CalControl4 = calRange;
                objMonthCalendar.CalControl5 = calRange;
                objMonthCalendar.CalControl6 = calRange;

                blnReturnValue = objMonthCalendar.EmboldenPRPDates(vintPKCompany, vblnPRPalignedToTaxperiod, venmPayPeriodPRPType, ref rstrMessage);

                _lstSelectedDates.Clear();
                foreach (DateTime dtmDate in calRange.BoldedDates)
                {
                    _lstSelectedDates.Add(new clsSelectedDates { dtmDate = dtmDate });
                }
                this.BoldedDates = calRange.BoldedDates;
                this.UpdateBoldedDates();
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            finally
            {
                calRange.Dispose();
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Narrows the selection back to its first day.
        /// </summary>
        public void ClearAllSelected()
        {
            this.SelectionEnd = this.SelectionStart;
        }
    }
}
