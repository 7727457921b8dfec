/*
 * Works out which days line up with the pay reference periods of every pay frequency a company's
 * employees use, and bolds those days across six month calendars. A caller assigns the six
 * MonthCalendar properties, sets each one's range with PopulateMinMaxDates, and then calls
 * EmboldenPRPDates. For each pay frequency that has employees, that method gets the day after its
 * reference period end. AddDatesToList then steps back from that day by the frequency's interval
 * and keeps only dates already in the previous frequency's list. The seven lists act as slots
 * filled in order, so the last filled slot holds the dates common to every frequency, and those
 * dates are bolded in whichever calendar's range contains them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using CALDATIX;
using BELNETIX;
using DraleRix.Generic;

namespace LORVAFEN
{
    /// <summary>
    /// CalControl6 is used as the latest month: its MaxDate anchors every reference period lookup,
    /// while CalControl1's MinDate is the lower bound for the backward stepping in AddDatesToList.
    /// </summary>
    public class clsMonthCalendar
    {
        #region fields

        /// <summary>
        /// Slot lists filled in order by AddDatesToList. Slot one takes every stepped date of the
        /// first frequency processed, and each later slot takes only those dates of its frequency
        /// that are also in the slot before it, so each later slot is a subset of the one before.
        /// </summary>
        private List<DateTime> _lstDatesWithOnePayFrequency;
        private List<DateTime> _lstDatesWithTwoPayFrequency;
        private List<DateTime> _lstDatesWithThreePayFrequency;
        private List<DateTime> _lstDatesWithFourPayFrequency;
        private List<DateTime> _lstDatesWithFivePayFrequency;
        private List<DateTime> _lstDatesWithSixPayFrequency;
        private List<DateTime> _lstDatesWithSevenPayFrequency;
        /// <summary>
        /// All six must be assigned before EmboldenPRPDates, AddDatesToCalendars or
        /// UpdateAllBoldedDates run, since each reads them without a null check.
        /// AddDatesToCalendars tests their ranges from CalControl6 down to CalControl1.
        /// </summary>
        private MonthCalendar _CalControl1;
        private MonthCalendar _CalControl2;
        private MonthCalendar _CalControl3;
        private MonthCalendar _CalControl4;
        private MonthCalendar _CalControl5;
        private MonthCalendar _CalControl6;

        #endregion fields

        #region public properties

        /// <summary>
        /// Each getter returns the list object itself, so anything a caller adds or removes through
        /// it changes which slot ReturnEmptyListAndPreviousList and ReturnListOfDates pick.
        /// </summary>
        public List<DateTime> lstDatesWithOnePayFrequency
        {
            get { return _lstDatesWithOnePayFrequency; }
            set { _lstDatesWithOnePayFrequency = value; }
        }

        public List<DateTime> lstDatesWithTwoPayFrequency
        {
            get { return _lstDatesWithTwoPayFrequency; }
            set { _lstDatesWithTwoPayFrequency = value; }
        }

        public List<DateTime> lstDatesWithThreePayFrequency
        {
            get { return _lstDatesWithThreePayFrequency; }
            set { _lstDatesWithThreePayFrequency = value; }
        }

        public List<DateTime> lstDatesWithFourPayFrequency
        {
            get { return _lstDatesWithFourPayFrequency; }
            set { _lstDatesWithFourPayFrequency = value; }
        }

        public List<DateTime> lstDatesWithFivePayFrequency
        {
            get { return _lstDatesWithFivePayFrequency; }
            set { _lstDatesWithFivePayFrequency = value; }
        }

        public List<DateTime> lstDatesWithSixPayFrequency
        {
            get { return _lstDatesWithSixPayFrequency; }
            set { _lstDatesWithSixPayFrequency = value; }
        }

        public List<DateTime> lstDatesWithSevenPayFrequency
        {
            get { return _lstDatesWithSevenPayFrequency; }
            set { _lstDatesWithSevenPayFrequency = value; }
        }

        /// <summary>
        /// The setters only store the reference; the selectable range is set separately through
        /// PopulateMinMaxDates.
        /// </summary>
        public MonthCalendar CalControl1
        {
            get { return _CalControl1; }
            set { _CalControl1 = value; }
        }

        public MonthCalendar CalControl2
        {
            get { return _CalControl2; }
            set { _CalControl2 = value; }
        }
        
        public MonthCalendar CalControl3
        {
            get { return _CalControl3; }
            set { _CalControl3 = value; }
        }

        public MonthCalendar CalControl4
        {
            get { return _CalControl4; }
            set { _CalControl4 = value; }
        }

        public MonthCalendar CalControl5
        {
            get { return _CalControl5; }
            set { _CalControl5 = value; }
        }

        public MonthCalendar CalControl6
        {
            get { return _CalControl6; }
            set { _CalControl6 = value; }
        }

        #endregion public properties

        /// <summary>
        /// Starts every slot empty, which ReturnEmptyListAndPreviousList needs so that the first
        /// pay frequency processed lands in slot one with no previous list to match against.
        /// </summary>
        public clsMonthCalendar()
        {
            lstDatesWithOnePayFrequency = new List<DateTime>();
            lstDatesWithTwoPayFrequency = new List<DateTime>();
            lstDatesWithThreePayFrequency = new List<DateTime>();
            lstDatesWithFourPayFrequency = new List<DateTime>();
            lstDatesWithFivePayFrequency = new List<DateTime>();
            lstDatesWithSixPayFrequency = new List<DateTime>();
            lstDatesWithSevenPayFrequency = new List<DateTime>();
        }

        /// <summary>
        /// Points a calendar at one month: it selects vdtmDate, sets MinDate to the first of that
        /// month, and sets MaxDate to either the month end or, when vintMonthOrder is 2, vdtmDate
        /// itself. For 15 March, order 1 gives 1 to 31 March and order 2 gives 1 to 15 March.
        /// Returns true; failures surface as exceptions.
        /// </summary>
        public bool PopulateMinMaxDates(ref MonthCalendar rCalControl, DateTime vdtmDate, int vintMonthOrder)
        {
            bool blnReturnValue = true;
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            clsDate objclsDate = new clsDate();

            try
            {
                rCalControl.SetDate(vdtmDate);

                // With order 2 the days after vdtmDate cannot be chosen in this calendar, and that
                // cap is also the MaxDate EmboldenPRPDates uses when this is CalControl6.
                if (vintMonthOrder == 2)
                {
                    rCalControl.MaxDate = vdtmDate;
                }
                else
                {
                    rCalControl.MaxDate = objclsDate.GetDateOfLastDayOfTheMonth(vdtmDate);
                }

                rCalControl.MinDate = new DateTime(vdtmDate.Year, vdtmDate.Month, 1);
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Processes every pay frequency with employees in the company, writes a summary into
        /// strMessage and, only if all frequencies share at least one date, bolds the common dates.
        /// Returns false if the pay frequency lookup, an enum conversion, the weeks count or the
        /// reference period lookup fails. After such a failure it still goes on through the
        /// remaining frequencies.
        /// </summary>
        public bool EmboldenPRPDates(int vintPKCompany, bool blnPRPalignedToTaxperiod, DraleRix.AutoEnrolment.Enums.PayPeriodPRPType vlngenmPayPeriodPRPType, ref string strMessage)
        {
            // Define variables
            bool blnReturnValue = true;
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            clsDate objclsDate = new clsDate();
            clsDALLUPayFrequency objclsDALLUPayFrequency = new clsDALLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable objLUPayFrequencyDataTable = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            clsDALEmployee objclsDALEmployee = new clsDALEmployee();
            dstEmployee.tblEmployeeDataTable objEmployeeDataTable = new dstEmployee.tblEmployeeDataTable();
            clsLUPayFrequency objclsLUPayFrequency = new clsLUPayFrequency();
            clsPay objclsPay = new clsPay();
            clsPensionFund objclsPensionFund = new clsPensionFund();
            clsCompany objclsCompany = new clsCompany();
            clsDALCompany objclsDALCompany = new clsDALCompany();
            dstCompany.tblCompanyDataTable objCompanyDataTable = new dstCompany.tblCompanyDataTable();
            int intPRPDefinition = 0;
            int intNumberOfWeeksInPayReference = 0;
            int intNumberOfEmployees = 0;
            int intNumberOfPayFrequencies = 0;
            DateTime dtmPayReferenceStartDate = new DateTime();
            DateTime dtmPayReferenceEndDate = new DateTime();
            DraleRix.Payroll.Enums.PayFrequency enmPayFrequency = DraleRix.Payroll.Enums.PayFrequency.Weekly;
            // Stays true unless some frequency's dates miss the slot before it; lookup failures
            // only change the return value, not this flag.
            bool blnAllPayFrequenciesAligned = true;
            List<DateTime> lstDates = new List<DateTime>();

            // The flag is turned into the PRP definition code passed on to GetPayReferencePeriod;
            // this runs outside the try block.
            objclsCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(ref intPRPDefinition, blnPRPalignedToTaxperiod);

            try
            {
                // Get all pay frequencies
                if (objclsDALLUPayFrequency.SelectRows(ref objLUPayFrequencyDataTable))
                {
                    // For each pay frequency that has active employees
                    foreach (dstLUPayFrequency.tblLUPayFrequencyRow LUPayFrequencyRow in objLUPayFrequencyDataTable.Rows)
                    {
                        // Reset the number of rows (aka employees)
                        intNumberOfEmployees = 0;
                        // Select the employees for each pay frequency
                        if (objclsDALEmployee.SelectCountOfEmployeesByPayFrequencyAndCompany(vintPKCompany, LUPayFrequencyRow.lngPKLUPayFrequency, ref intNumberOfEmployees))
                        { 
                            
                            // If employees exist for a pay frequency
                            if (intNumberOfEmployees > 0)
                            {
                                // Counts every frequency with at least one employee, whether or
                                // not the lookups below succeed; the count is used only in the
                                // summary message.
                                intNumberOfPayFrequencies++;

                                // The enum decides both the week adjustment below and the stepping
                                // interval in AddDatesToList.
                                if (objclsLUPayFrequency.GetEnumFromPK(ref enmPayFrequency, LUPayFrequencyRow.lngPKLUPayFrequency))
                                {

                                    // Find the number of weeks between the last pay reference and TaxWM1
                                    if (objclsPay.GetTaxWMForNextYearFromPayslipDate(
                                        CalControl6.MaxDate, 
                                        DraleRix.Payroll.clsConstTaxYear.dtmTaxYearEnd.AddDays(1), 
                                        enmPayFrequency, 
                                        ref intNumberOfWeeksInPayReference))
                                    {
                                        // When the latest calendar ends after the tax year end, a
                                        // year's worth of periods is added to the count from
                                        // GetTaxWMForNextYearFromPayslipDate: 52 for week-based
                                        // frequencies and 12 for the rest. For example, a weekly
                                        // count of 3 becomes 55 and a monthly count of 2 becomes
                                        // 14.
                                        if (CalControl6.MaxDate > DraleRix.Payroll.clsConstTaxYear.dtmTaxYearEnd)
                                        {
                                            // Add number of weeks
                                            switch (enmPayFrequency)
                                            {
                                                case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                                                case DraleRix.Payroll.Enums.PayFrequency.Fortnightly:
                                                case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                                                    intNumberOfWeeksInPayReference += 52;
                                                    break;
                                                // Monthly, quarterly, half-yearly and any other
                                                // frequency not listed above all get 12 here.
                                                default:
                                                    intNumberOfWeeksInPayReference += 12;
                                                    break;
                                            }
                                        }
                                        // The reference period is taken relative to
                                        // CalControl6.MaxDate, using the adjusted weeks count.
                                        if (objclsPensionFund.GetPayReferencePeriod(CalControl6.MaxDate, ref dtmPayReferenceStartDate, ref dtmPayReferenceEndDate, LUPayFrequencyRow.lngPKLUPayFrequency, intNumberOfWeeksInPayReference, -1, intPRPDefinition, vlngenmPayPeriodPRPType, vintPKCompany, true))
                                        {
                                            // Stepping starts on the day after the reference
                                            // period ends, so an end of 5 April starts the steps
                                            // on 6 April.
                                            dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(1);
                                            // False means this frequency shared no date with the
                                            // slot before it, or all seven slots were already
                                            // full; either way no common date is reported.
                                            if (!AddDatesToList(dtmPayReferenceEndDate, enmPayFrequency))
                                            {
                                                blnAllPayFrequenciesAligned = false;
                                            }
                                        }
                                        else
                                        {
                                            blnReturnValue = false;
                                        }
                                    }
                                    else
                                    {
                                        blnReturnValue = false;
                                    }
                                }
                                else
                                {
                                    blnReturnValue = false;
                                }
                            }
                        }
                    }
                    // The alignment message takes priority over the count messages. With no
                    // frequencies having employees, the count is 0, the flag stays true and the
                    // message reads "There are 0 different pay frequencies in this company."
                    if (blnAllPayFrequenciesAligned == false)
                    {
                        strMessage = "There is no date that aligns with all pay frequencies in the company.";
                    }
                    else
                    {
                        if (intNumberOfPayFrequencies == 1)
                        {
                            strMessage = "All employees in company have the same pay frequency.";
                        }
                        else
                        {
                            strMessage = "There are " + intNumberOfPayFrequencies + " different pay frequencies in this company.";
                        }
                    }

                    // Bolding happens only when every frequency aligned. The calendars are
                    // repainted only after all dates have been added, and nothing is bolded if
                    // every slot is empty.
                    if (blnAllPayFrequenciesAligned)
                    {
                        if (ReturnListOfDates(ref lstDates))
                        {
                            if (AddDatesToCalendars(lstDates))
                            {
                                UpdateAllBoldedDates();
                            }
                        }
                    }
                }
                else
                {
                    // When the pay frequencies cannot be read, strMessage is left unchanged.
                    blnReturnValue = false;
                }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }


        /// <summary>
        /// Steps back from dtmPayReferenceEndDate by the frequency's interval (7, 14 or 28 days, or
        /// 1, 3 or 6 months) and offers each date to CheckPreviousList against the slot found by
        /// ReturnEmptyListAndPreviousList. The loop is a do-while, so the start date is always
        /// tried even if it is already at or before CalControl1.MinDate. Returns false when the
        /// slots are full, or when the previous slot has dates and none of this frequency's dates
        /// were in it.
        /// </summary>
        public bool AddDatesToList(DateTime dtmPayReferenceEndDate, DraleRix.Payroll.Enums.PayFrequency enmPayFrequency)
        {
            // Define variables
            bool blnReturnValue = true;
            clsBLLMessage objBLLMessage = new clsBLLMessage();
            List<DateTime> lstEmptyDates = new List<DateTime>();
            List<DateTime> lstPreviousDates = new List<DateTime>();
            bool blnDateFoundInPrevious = false;
            try
            {
                // rlstEmptyDates receives the slot field itself, so dates added through it land
                // directly in that slot. For slot one, the previous list stays the empty local
                // list, so every date is accepted.
                if (ReturnEmptyListAndPreviousList(ref lstEmptyDates, ref lstPreviousDates))
                {
                    switch (enmPayFrequency)
                    {
                        case DraleRix.Payroll.Enums.PayFrequency.Fortnightly:
                            // Example: starting at 6 April with CalControl1.MinDate of 1 January,
                            // the dates 6 April, 23 March, 9 March and so on are tried until a
                            // step reaches or passes 1 January.
                            do
                            {
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-14);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate);
                            // A miss can only fail when the previous slot had dates; for the first
                            // frequency, CheckPreviousList accepts every date.
                            if ((!blnDateFoundInPrevious) && (lstPreviousDates.Count > 0))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.FourWeekly:
                            do
                            {
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-28);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate );
                            if ((!blnDateFoundInPrevious)  && (lstPreviousDates.Count>0 ))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                        // Steps the same 28 days as FourWeekly.
                        case DraleRix.Payroll.Enums.PayFrequency.FourWeeklyEvenDate:
                            do
                            {
                                
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-28);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate);
                            if ((!blnDateFoundInPrevious) && (lstPreviousDates.Count > 0))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                        // AddMonths keeps the day where the target month has it and otherwise uses
                        // that month's last day, so a start of 31 August steps to 28 or 29
                        // February.
                        case DraleRix.Payroll.Enums.PayFrequency.HalfYearly:
                            do
                            {
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddMonths(-6);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate);
                            if ((!blnDateFoundInPrevious) && (lstPreviousDates.Count>0))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                        // Starting at 31 March gives 28 or 29 February, then 28 or 29 January,
                        // because each step starts from the shortened day, so later dates stay on
                        // that smaller day.
                        case DraleRix.Payroll.Enums.PayFrequency.Monthly:
                            do
                            {
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddMonths(-1);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate);
                            if ((!blnDateFoundInPrevious) && (lstPreviousDates.Count>0))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                        // No dates are added and true is returned, so a frequency of None never
                        // marks the company as unaligned and leaves its slot empty.
                        case DraleRix.Payroll.Enums.PayFrequency.None:
                            break;
                        case DraleRix.Payroll.Enums.PayFrequency.Quarterly:
                            do
                            {
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddMonths(-3);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate);
                            if ((!blnDateFoundInPrevious) && (lstPreviousDates.Count>0))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                        // The 7-day step tries the most dates of any frequency; for example, from
                        // 6 April the next tries are 30 March and 23 March.
                        case DraleRix.Payroll.Enums.PayFrequency.Weekly:
                            do
                            {
                                if (CheckPreviousList(lstPreviousDates, ref lstEmptyDates, dtmPayReferenceEndDate))
                                {
                                    blnDateFoundInPrevious = true;
                                }
                                dtmPayReferenceEndDate = dtmPayReferenceEndDate.AddDays(-7);
                            } while (dtmPayReferenceEndDate > CalControl1.MinDate);
                            if ((!blnDateFoundInPrevious) && (lstPreviousDates.Count>0))
                            {
                                blnReturnValue = false; 
                            }
                            break;
                    }
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Finds the first empty slot in order from one to seven and hands back that slot and the
        /// one before it; because slots fill in order, the one before is the last one filled. When
        /// slot one is empty, the previous list is left as the caller passed it. Returns false once
        /// all seven hold dates.
        /// </summary>
        public bool ReturnEmptyListAndPreviousList(ref List<DateTime> rlstEmptyDates, ref List<DateTime> rlstPreviousDates)
        {
            bool blnReturnValue = true;
            try
            {
                if (lstDatesWithOnePayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithOnePayFrequency;
                }
                else if (lstDatesWithTwoPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithTwoPayFrequency;
                    rlstPreviousDates = lstDatesWithOnePayFrequency;
                }
                else if (lstDatesWithThreePayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithThreePayFrequency;
                    rlstPreviousDates = lstDatesWithTwoPayFrequency;
                }
                else if (lstDatesWithFourPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithFourPayFrequency;
                    rlstPreviousDates = lstDatesWithThreePayFrequency;
                }
                else if (lstDatesWithFivePayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithFivePayFrequency;
                    rlstPreviousDates = lstDatesWithFourPayFrequency;
                }
                else if (lstDatesWithSixPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithSixPayFrequency;
                    rlstPreviousDates = lstDatesWithFivePayFrequency;
                }
                else if (lstDatesWithSevenPayFrequency.Count == 0)
                {
                    rlstEmptyDates = lstDatesWithSevenPayFrequency;
                    rlstPreviousDates = lstDatesWithSixPayFrequency;
                }
                else
                {
                    blnReturnValue = false;
                }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Returns the highest-numbered slot that holds dates, searching from seven down, since
        /// that slot was filled last and so was matched against every earlier frequency. Returns
        /// false and leaves rlstDates unchanged when all seven are empty.
        /// </summary>
        public bool ReturnListOfDates(ref List<DateTime> rlstDates)
        {
            bool blnReturnValue = true;
            try
            {
                    if (lstDatesWithSevenPayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithSevenPayFrequency;
                    }
                    else if (lstDatesWithSixPayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithSixPayFrequency;
                    }
                    else if (lstDatesWithFivePayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithFivePayFrequency;
                    }
                    else if (lstDatesWithFourPayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithFourPayFrequency;
                    }
                    else if (lstDatesWithThreePayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithThreePayFrequency;
                    }
                    else if (lstDatesWithTwoPayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithTwoPayFrequency;
                    }
                    else if (lstDatesWithOnePayFrequency.Count > 0)
                    {
                        rlstDates = lstDatesWithOnePayFrequency;
                    }
                    else
                    {
                        blnReturnValue = false;
                    }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

        /// <summary>
        /// Bolds each date in the first calendar, checked from CalControl6 down to CalControl1,
        /// whose range includes it, and moves that calendar's selection to the date. Dates outside
        /// every range are skipped. Since the lists are built by stepping backwards, the date left
        /// selected in a calendar is the earliest bolded one in its range.
        /// </summary>
        public bool AddDatesToCalendars(List<DateTime> lstDates)
        {
            bool blnReturnValue = true;
            try
            {
                foreach (DateTime dtmDate in lstDates)
                {
                    // Both bounds are inclusive, so a date equal to MinDate or MaxDate counts as
                    // inside.
                    if ((dtmDate <= CalControl6.MaxDate) && (dtmDate >= CalControl6.MinDate))
                    {
                        CalControl6.AddBoldedDate(dtmDate);
                        CalControl6.SetDate(dtmDate);
                    }
                    else if ((dtmDate <= CalControl5.MaxDate) && (dtmDate >= CalControl5.MinDate))
                    {
                        CalControl5.AddBoldedDate(dtmDate);
                        CalControl5.SetDate(dtmDate);
                    }
                    else if ((dtmDate <= CalControl4.MaxDate) && (dtmDate >= CalControl4.MinDate))
                    {
                        CalControl4.AddBoldedDate(dtmDate);
                        CalControl4.SetDate(dtmDate);
                    }
                    else if ((dtmDate <= CalControl3.MaxDate) && (dtmDate >= CalControl3.MinDate))
                    {
                        CalControl3.AddBoldedDate(dtmDate);
                        CalControl3.SetDate(dtmDate);
                    }
                    else if ((dtmDate <= CalControl2.MaxDate) && (dtmDate >= CalControl2.MinDate))
                    {
                        CalControl2.AddBoldedDate(dtmDate);
                        CalControl2.SetDate(dtmDate);
                    }
                    else if ((dtmDate <= CalControl1.MaxDate) && (dtmDate >= CalControl1.MinDate))
                    {
                        CalControl1.AddBoldedDate(dtmDate);
                        CalControl1.SetDate(dtmDate);
                    }
                }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }

       

        /// <summary>
        /// AddBoldedDate alone does not redraw the calendar, so this repaints all six after
        /// AddDatesToCalendars has added every date.
        /// </summary>
        public bool UpdateAllBoldedDates()
        {
            bool blnReturnValue = true;
            try
            {
                CalControl6.UpdateBoldedDates();
                CalControl5.UpdateBoldedDates();
                CalControl4.UpdateBoldedDates();
                CalControl3.UpdateBoldedDates();
                CalControl2.UpdateBoldedDates();
                CalControl1.UpdateBoldedDates();
                    
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }


        /// <summary>
        /// Adds the date to rlstEmptyDates and returns true when the previous list is empty or
        /// contains the exact date; otherwise it adds nothing and returns false. Contains compares
        /// whole DateTime values, so the same day with a different time of day does not match.
        /// </summary>
        public bool CheckPreviousList(List<DateTime> vlstPreviousList, ref List<DateTime> rlstEmptyDates, DateTime vdtmPayReferenceEndDate)
        {
            bool blnReturnValue = false;
            try
            {
                if (vlstPreviousList.Count>0)
                {
                    if (vlstPreviousList.Contains(vdtmPayReferenceEndDate))
                    {
                        rlstEmptyDates.Add(vdtmPayReferenceEndDate);
                        blnReturnValue = true;
                    }
                }
                else
                {
                    rlstEmptyDates.Add(vdtmPayReferenceEndDate);
                    blnReturnValue = true;
                }
            }
            catch (Exception ex)
            {
                blnReturnValue = false;
                throw ex;
            }
            return blnReturnValue;
        }
    }
}
