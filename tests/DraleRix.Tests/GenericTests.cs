/*
 * Checks clsString's name splitting, masking, truncation and character-class tests, and clsDate's
 * UK tax-year, tax-week, working-day and day-in-month arithmetic, all on fixed example dates from
 * 2016 and 2017.
 */
using System;
using DraleRix.Generic;
using DraleRix.Payroll.Calendar.Enums;
using DayOfWeek = DraleRix.Payroll.Calendar.Enums.DayOfWeek;
using Xunit;

namespace DraleRix.Tests
{
    public class GenericTests
    {
        /// <summary>
        /// Parses day-first dates, so "05/04/2017" means 5 April, not 4 May.
        /// </summary>
        private static DateTime D(string strDate) => DateTime.ParseExact(strDate, "dd/MM/yyyy", null);

        [Fact]
        public void StringRules()
        {
            var objString = new clsString();
            string strFirst = "";
            string strSecond = "";

            // The first word goes to the first output and everything after the first space goes to
            // the second; a single word leaves the second empty.
            objString.GetForenameSplit("Mary Ann Jo", ref strFirst, ref strSecond);
            Assert.Equal(new[] { "Mary", "Ann Jo" }, new[] { strFirst, strSecond });
            objString.GetForenameSplit("Mary", ref strFirst, ref strSecond);
            Assert.Equal(new[] { "Mary", "" }, new[] { strFirst, strSecond });

            Assert.Equal("******", objString.MaskPassword("secret"));
            Assert.Equal("", objString.MaskPassword(""));

            // The result has at most the given length; a shorter input comes back unchanged.
            Assert.Equal("abc", objString.TruncateString("abcdef", 3));
            Assert.Equal("ab", objString.TruncateString("ab", 3));

            Assert.True(objString.IsNumeric("2016"));
            Assert.False(objString.IsNumeric("20a6"));
            Assert.True(objString.IsAlpha("Smith"));
            Assert.False(objString.IsAlpha("Smith1"));
            Assert.True(objString.IsAlphaNumeric("AB12"));
            Assert.False(objString.IsAlphaNumeric("AB 12"));
            Assert.True(objString.IsUpper("ABC"));
            // The digit makes IsUpper false, so every character has to be an uppercase letter, not
            // just every letter.
            Assert.False(objString.IsUpper("ABC1"));
            Assert.True(objString.IsLower("abc"));
            Assert.False(objString.IsLower("abC"));
        }

        [Fact]
        public void TaxYearAndTaxWeekOfADate()
        {
            var objDate = new clsDate();

            // The tax year runs from 6 April to 5 April, so 5 April 2017 still belongs to
            // 2016-2017.
            Assert.Equal("2016-2017", objDate.GetTaxYearFromDate(D("05/04/2017")));
            Assert.Equal("2017-2018", objDate.GetTaxYearFromDate(D("06/04/2017")));

            // Week 1 starts on 6 April. 5 April 2017 is 364 days later, and 364 / 7 + 1 gives 53.
            Assert.Equal(1, objDate.GetTaxWeekNumberFromDate(D("06/04/2016")));
            Assert.Equal(1, objDate.GetTaxWeekNumberFromDate(D("12/04/2016")));
            Assert.Equal(2, objDate.GetTaxWeekNumberFromDate(D("13/04/2016")));
            Assert.Equal(53, objDate.GetTaxWeekNumberFromDate(D("05/04/2017")));

            // The current tax year is taken to be 2016-2017, so 5 April 2017 is its last day and 6
            // April 2017 falls outside it.
            Assert.True(clsDate.IsDateWithinCurrentTaxYear(D("05/04/2017")));
            Assert.False(clsDate.IsDateWithinCurrentTaxYear(D("06/04/2017")));
        }

        [Fact]
        public void WorkingDaysAndDaysInTheMonth()
        {
            var objDate = new clsDate();
            // 9 April 2016 is a Saturday.
            DateTime dtmSaturday = D("09/04/2016");

            Assert.False(objDate.DateFallsOnWorkingDay(dtmSaturday));
            // The nearest working days on either side of that Saturday are Friday the 8th and
            // Monday the 11th.
            Assert.Equal(D("08/04/2016"), objDate.GetFirstWorkingDayBeforeDate(dtmSaturday));
            Assert.Equal(D("11/04/2016"), objDate.GetFirstWorkingDayAfterDate(dtmSaturday));
            // Friday to the next Wednesday spans one weekend.
            Assert.Equal(2, objDate.GetNumberOfNonWorkingDaysBetweenDates(D("08/04/2016"), D("13/04/2016")));

            // 2016 is a leap year, so February ends on the 29th.
            Assert.Equal(D("29/02/2016"), objDate.GetDateOfLastDayOfTheMonth(D("10/02/2016")));
            // Asking for day 31 of April gives the last day, the 30th.
            Assert.Equal(D("30/04/2016"), objDate.GetDateOfSpecifiedDayInMonth(D("01/04/2016"), 31));
            // Only the month of the date argument matters: the first Tuesday of April 2016 is the
            // 5th, so the second is the 12th, even though the argument is the 30th.
            Assert.Equal(D("12/04/2016"), objDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(WeekInMonth.Second, DayOfWeek.Tuesday, D("30/04/2016")));
            // The last Friday of April 2016 is the 29th.
            Assert.Equal(D("29/04/2016"), objDate.GetDateOfSpecifiedWeekAndDayInTheWeekOfThatMonth(WeekInMonth.Last, DayOfWeek.Friday, D("01/04/2016")));
            Assert.True(objDate.IsLeapDay(D("29/02/2016")));
        }
    }
}
