/*
 * Maps pay frequency enum values to week or month counts, unit words, single-letter codes and
 * description text, and passes reads, inserts, updates and deletes on the pay frequency lookup
 * table through to clsDALLUPayFrequency. Most data methods create a fresh DAL object for the call,
 * hand the caller's ref table or key straight through, and return the DAL's boolean, rethrowing
 * any exception. The five key properties are the only instance state; both
 * GetMostPopularPayFrequency overloads read them, and the overload taking a company key overwrites
 * FKCompany first. InsertRow and UpdateRow reach the database only after clsLUPayFrequencyValidate
 * passes, while SaveRow picks insert or update from the row's key without validating.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using BELNETIX;
using DraleRix.Payroll; using Enums = DraleRix.Payroll.Enums;

namespace CALDATIX
{
    //
    // Business logic for the pay frequency lookup table
    //

    public class clsLUPayFrequency
    {
        #region Member Variables

        /// <summary>
        /// Filter keys for the most-popular query; each starts at zero and keeps whatever a caller
        /// or the company overload last assigned.
        /// </summary>
        private int mintFKCompany = 0;
        private int mintFKDivision = 0;
        private int mintFKDepartment = 0;
        private int mintFKLocation = 0;
        private int mintPKEmployee = 0;

        #endregion

        #region Accessor Methods

        /// <summary>
        /// The query methods read these properties rather than the fields, so a caller sets them
        /// before calling GetMostPopularPayFrequency.
        /// </summary>
        public int FKCompany
        {
            get { return mintFKCompany; }
            set { mintFKCompany = value; }
        }

        public int FKDivision
        {
            get { return mintFKDivision; }
            set { mintFKDivision = value; }
        }

        public int FKDepartment
        {
            get { return mintFKDepartment; }
            set { mintFKDepartment = value; }
        }

        public int FKLocation
        {
            get { return mintFKLocation; }
            set { mintFKLocation = value; }
        }

        public int PKEmployee
        {
            get { return mintPKEmployee; }
            set { mintPKEmployee = value; }
        }

        #endregion

        #region Public Methods

        /// <summary>
        /// Get the number of weeks in the payfrequency enum passed in.
        /// </summary>
        /// <param name="venmPayFrequency"></param>
        /// <param name="rintNumberOfWeeks"></param>
        /// <returns></returns>
        public bool GetNumberOfWeeksFromEnum(Enums.PayFrequency venmPayFrequency, ref int rintNumberOfWeeks)
        {
            // Nothing below changes this flag, so the method returns true for every input,
            // including values the switch does not handle.
            bool blnReturn = true;

            // Only the three week-based frequencies set a count: FourWeekly gives 4 and Fortnight
            // gives 2, while Monthly or Annual leave rintNumberOfWeeks at whatever the caller
            // passed in.
            switch (venmPayFrequency)
            {
                case Enums.PayFrequency.Fortnight: rintNumberOfWeeks = 2; break;
                case Enums.PayFrequency.FourWeekly: rintNumberOfWeeks = 4; break;
                case Enums.PayFrequency.Weekly: rintNumberOfWeeks = 1; break;
            }

            return blnReturn;
        }

        /// <summary>
        /// Month-based counterpart of GetNumberOfWeeksFromEnum: Quarterly gives 3, HalfYearly 6,
        /// Annual 12 and Monthly 1; week-based values leave rintNumberOfMonths untouched and true
        /// is still returned.
        /// </summary>
        public bool GetNumberOfMonthsFromEnum(Enums.PayFrequency venmPayFrequency, ref int rintNumberOfMonths)
        {
            bool blnReturn = true;

            switch (venmPayFrequency)
            {
                case Enums.PayFrequency.Annual: rintNumberOfMonths = 12; break;
                case Enums.PayFrequency.HalfYearly: rintNumberOfMonths = 6; break;
                case Enums.PayFrequency.Monthly: rintNumberOfMonths = 1; break;
                case Enums.PayFrequency.Quarterly: rintNumberOfMonths = 3; break;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// Fills the caller's table with the most common pay frequency for the five key properties
        /// as they stand now, so a company set by an earlier call to the other overload still
        /// applies here.
        /// </summary>
        public bool GetMostPopularPayFrequency
            (
                ref dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtPayMostPopularPayFrequency
            )
        {
            bool blnReturn = true;

            // A new DAL object for each call, so nothing carries over between calls except the key
            // properties.
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                blnReturn = objDALLUPayFrequency.SelectMostPopularPayFrequency
                    (
                        ref rdtPayMostPopularPayFrequency,
                        this.FKCompany,
                        this.FKDivision,
                        this.FKDepartment,
                        this.FKLocation,
                        this.PKEmployee
                    );
            }
            catch (SqlException Ex)
            {
                // The bare throw rethrows the original exception with its stack trace, so the
                // caller sees the SQL error rather than a false result.
                blnReturn = false;
                throw;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same query as the overload above, but vintFKCompany is stored in FKCompany first and
        /// stays on the instance, so later calls without a company key keep using it.
        /// </summary>
        public bool GetMostPopularPayFrequency
            (
                ref dstxLUPayFrequencyMostPopularPayFrequency.spxSelectLUPayFrequencyMostPopularPayFrequencyDataTable rdtPayMostPopularPayFrequency,
                int vintFKCompany
            )
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // Written through the property before the DAL call so that the query and the
                // instance state hold the same company key.
                this.FKCompany = vintFKCompany;

                blnReturn = objDALLUPayFrequency.SelectMostPopularPayFrequency
                    (
                        ref rdtPayMostPopularPayFrequency,
                        this.FKCompany,
                        this.FKDivision,
                        this.FKDepartment,
                        this.FKLocation,
                        this.PKEmployee
                    );
            }
            catch (SqlException Ex)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Get rows from the database by passing in a table to fill
        /// </summary>
        public bool GetLUPayFrequencyRowsForKeyFields
        (
            ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency
        )
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // The caller's table is filled with the key-fields view rows, and the DAL's own
                // result is returned unchanged.
                blnReturn = objDALLUPayFrequency.SelectRowsForKeyFields(ref rdtLUPayFrequency);
            }
            catch (SqlException Ex)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }
        
        /// <summary>
        /// Fills the key-fields table with the rows that SelectPKFromDescription matches for the
        /// given text; callers then read the key from the first row, as
        /// GetPayFrequencyPKFromDescription does.
        /// </summary>
        public bool GetPKFromDescription
        (
            ref dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable rdtLUPayFrequency,
            string vstrPayFrequencyDescription
        )
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                blnReturn = objDALLUPayFrequency.SelectPKFromDescription(ref rdtLUPayFrequency, vstrPayFrequencyDescription);
            }
            catch (SqlException Ex)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Reads one row by key and returns its strPayFrequency column through the ref string; when
        /// no row comes back, false is returned and the string keeps its incoming value.
        /// </summary>
        public bool GetDescriptionFromPK(ref string rstrPayFrequencyDescription
                                                , int vintPKPayFrequency)
        {
            bool blnReturn = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            // A fresh local table for each call, so rows from an earlier lookup cannot be mistaken
            // for this key's row.
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            try
            {
                blnReturn = objDALLUPayFrequency.SelectRow(vintPKPayFrequency, ref dtLUPayFrequency);
                // When a row came back, the result is whatever SelectRow returned; when none did,
                // the result is forced to false.
                if (dtLUPayFrequency.Rows.Count > 0)
                {
                    DataRow drPayFrequency = dtLUPayFrequency.Rows[0];

                    // Field<string> yields null for a DBNull column, so a row with no description
                    // hands a null string back to the caller.
                    rstrPayFrequencyDescription = drPayFrequency.Field<string>("strPayFrequency");
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Reads the row for the key and turns its description text into the enum. The text must
        /// match one of the seven cases exactly, case included; for example "2-weekly" gives
        /// Fortnight. Any other text leaves renmPayFrequency unchanged while the method still
        /// returns SelectRow's result.
        /// </summary>
        public bool GetEnumFromPK(ref Enums.PayFrequency renmPayFrequency
        , int vintPKPayFrequency)
        {
            bool blnReturn = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            dstLUPayFrequency.tblLUPayFrequencyDataTable dtLUPayFrequency = new dstLUPayFrequency.tblLUPayFrequencyDataTable();
            try
            {
                blnReturn = objDALLUPayFrequency.SelectRow(vintPKPayFrequency, ref dtLUPayFrequency);
                if (dtLUPayFrequency.Rows.Count > 0)
                {
                    DataRow drPayFrequency = dtLUPayFrequency.Rows[0];

                    // These seven strings are the same ones GetEnumFromDescription checks, so the
                    // two methods give the same enum for the same text.
                    switch (drPayFrequency.Field<string>("strPayFrequency"))
                    {
                        case "Monthly": renmPayFrequency = Enums.PayFrequency.Monthly; break;
                        case "Weekly": renmPayFrequency = Enums.PayFrequency.Weekly; break;
                        case "2-weekly": renmPayFrequency = Enums.PayFrequency.Fortnight; break;
                        case "4-weekly": renmPayFrequency = Enums.PayFrequency.FourWeekly; break;
                        case "Quarterly": renmPayFrequency = Enums.PayFrequency.Quarterly; break;
                        case "Half-Yearly": renmPayFrequency = Enums.PayFrequency.HalfYearly; break;
                        case "Annual": renmPayFrequency = Enums.PayFrequency.Annual; break;
                            
                    }
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Performs the same text-to-enum mapping as GetEnumFromPK without a database read. With
        /// vblnSimplifiedMonthly set, the quarterly, half-yearly and annual values become Monthly,
        /// so "Quarterly" yields Monthly while "Weekly" stays Weekly.
        /// </summary>
        public bool GetEnumFromDescription(ref Enums.PayFrequency renmPayFrequency
        , string vstrDescription, bool vblnSimplifiedMonthly)
        {
            bool blnReturn = true;
            try
            {
                    // The match is exact and case-sensitive: "weekly" in lower case matches
                    // nothing and leaves the ref value as it came in.
                    switch (vstrDescription)
                    {
                        case "Monthly": renmPayFrequency = Enums.PayFrequency.Monthly; break;
                        case "Weekly": renmPayFrequency = Enums.PayFrequency.Weekly; break;
                        case "2-weekly": renmPayFrequency = Enums.PayFrequency.Fortnight; break;
                        case "4-weekly": renmPayFrequency = Enums.PayFrequency.FourWeekly; break;
                        case "Quarterly": renmPayFrequency = Enums.PayFrequency.Quarterly; break;
                        case "Half-Yearly": renmPayFrequency = Enums.PayFrequency.HalfYearly; break;
                        case "Annual": renmPayFrequency = Enums.PayFrequency.Annual; break;
                    }

                    // The check runs on whatever renmPayFrequency holds after the switch, so an
                    // unmatched description with an incoming Annual value is still turned into
                    // Monthly.
                    if (vblnSimplifiedMonthly)
                    {
                        if (renmPayFrequency == Enums.PayFrequency.Annual
                            || renmPayFrequency == Enums.PayFrequency.HalfYearly
                            || renmPayFrequency == Enums.PayFrequency.Quarterly)
                        {
                            renmPayFrequency = Enums.PayFrequency.Monthly;
                        }
                    }
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Get the LU pay frequency PK from an enum value
        /// </summary>
        /// <param name="rintPKLUPayFrequency"></param>
        /// <param name="enmPayFrequency"></param>
        /// <returns></returns>
        public bool GetPKFromEnum(ref int rintPKLUPayFrequency, Enums.PayFrequency enmPayFrequency)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsPayFrequency objClsPayFrequency = new clsPayFrequency();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtLUPayFrequencyKeyFields = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow drLUPayFrequencyKeyFields;
            string strPayFrequencyDescription = "";

            try
            {
                // The enum is turned into description text by clsPayFrequency, and that text is
                // then looked up in the key-fields view, so a key is found only when both sides
                // use the same text for the frequency.
                objClsPayFrequency.GetPayFrequencyDescriptionFromEnum(enmPayFrequency, ref strPayFrequencyDescription);

                // When the DAL reports success, the key comes from the first returned row; when it
                // reports failure, rintPKLUPayFrequency keeps its incoming value and false is
                // returned.
                if (objDALLUPayFrequency.SelectPKFromDescription(ref dtLUPayFrequencyKeyFields, strPayFrequencyDescription))
                {
                            // The cast to the typed view row gives direct access to
                            // lngPKLUPayFrequency instead of reading an untyped column.
                            drLUPayFrequencyKeyFields = (dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)dtLUPayFrequencyKeyFields.Rows[0];
                            rintPKLUPayFrequency = drLUPayFrequencyKeyFields.lngPKLUPayFrequency;
                            blnReturn = true;

                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException Ex)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Groups frequencies by unit: Weekly, Fortnight and FourWeekly give "Week", and the four
        /// month-based values give "Month". With no default branch, any other value leaves
        /// rstrPayFrequencyShort as passed, and true comes back whenever nothing throws.
        /// </summary>
        public bool GetPayFrequencyShortByEnum(Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyShort)
        {
            try
            {
                switch (venmPayFrequency)
                {
                    case Enums.PayFrequency.Fortnight: rstrPayFrequencyShort = "Week"; break;
                    case Enums.PayFrequency.FourWeekly: rstrPayFrequencyShort = "Week"; break;
                    case Enums.PayFrequency.Annual: rstrPayFrequencyShort = "Month"; break;
                    case Enums.PayFrequency.HalfYearly: rstrPayFrequencyShort = "Month"; break;
                    case Enums.PayFrequency.Monthly: rstrPayFrequencyShort = "Month"; break;
                    case Enums.PayFrequency.Quarterly: rstrPayFrequencyShort = "Month"; break;
                    case Enums.PayFrequency.Weekly: rstrPayFrequencyShort = "Week"; break;
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return true;
        }

        /// <summary>
        /// Looks up the key for a description through a separate clsLUPayFrequency instance, whose
        /// key properties GetPKFromDescription does not use. The outcome rests only on the row
        /// count: with no rows, rlngPKLUPayFrequency keeps its incoming value and true is still
        /// returned, so a caller can detect a missing description only from an unchanged key.
        /// </summary>
        public bool GetPayFrequencyPKFromDescription
            (
            string strPayFrequencyDescription,
            ref int rlngPKLUPayFrequency
            )
        {
            
            bool blnReturn = true;

            clsLUPayFrequency objclsLUPayFrequency = new clsLUPayFrequency();
            
            dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable dtPayFrequencyKeyFields = new dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsDataTable();

            try
            {

                objclsLUPayFrequency.GetPKFromDescription(ref dtPayFrequencyKeyFields, strPayFrequencyDescription);

                // Only the first row's key is taken, so when several rows match the description,
                // the first one returned wins.
                if (dtPayFrequencyKeyFields.Rows.Count > 0)
                {
                    //Pick up pay frequency based on ID
                    dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow drPayFrequencyKeyFields = (dstxLUPayFrequencyKeyFields.vwLUPayFrequencyKeyFieldsRow)dtPayFrequencyKeyFields.Rows[0];

                    rlngPKLUPayFrequency = drPayFrequencyKeyFields.lngPKLUPayFrequency;
                }
            }
            catch (Exception)
            {
                throw;
            }

            return blnReturn;
        }

        /// <summary>
        /// Single-letter codes: Fortnight gives "T", FourWeekly "F" and Weekly "W".
        /// </summary>
        public bool GetPayFrequencyAbbreviationFromEnum(Enums.PayFrequency venmPayFrequency, ref string rstrPayFrequencyAbbreviation)
        {
            try
            {
                switch (venmPayFrequency)
                {
                    case Enums.PayFrequency.Fortnight: rstrPayFrequencyAbbreviation = "T"; break;
                    case Enums.PayFrequency.FourWeekly: rstrPayFrequencyAbbreviation = "F"; break;
                    case Enums.PayFrequency.Weekly: rstrPayFrequencyAbbreviation = "W"; break;
                    // Unlike GetPayFrequencyShortByEnum, this default branch assigns a value for
                    // every other input, so all month-based frequencies share "M" and the ref
                    // string is always set.
                    default: rstrPayFrequencyAbbreviation = "M"; break;
                }
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return true;
        }
        /// <summary>
        /// Get rows from the database by passing in a table to fill
        /// </summary>
        public bool GetLUPayFrequencyRow(int vintPK, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // Fills the caller's table with the row for vintPK; the table goes by ref so that
                // the DAL can fill or replace it, and the result is whatever SelectRow reports.
                blnReturn = objDALLUPayFrequency.SelectRow(vintPK, ref rdtLUPayFrequency);
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Get rows from the database by passing in a table to fill
        /// </summary>
        public bool GetLUPayFrequencyRows(ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // Loads every lookup row into the caller's table, with no filter applied at this
                // layer.
                blnReturn = objDALLUPayFrequency.SelectRows(ref rdtLUPayFrequency);
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// The pay frequencies in operation for a company: those its current employees are paid at.
        /// </summary>
        public bool GetLUPayFrequencyInOperationForCompany(int vintPKCompany, ref dstLUPayFrequency.tblLUPayFrequencyDataTable rdtLUPayFrequency)
        {
            bool blnReturn = true;
            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // The company filter is applied inside SelectInOperationForCompany; this method
                // passes the key and table through and rethrows any exception.
                blnReturn = objDALLUPayFrequency.SelectInOperationForCompany(vintPKCompany, ref rdtLUPayFrequency);
            }
            catch (SqlException)
            {
                blnReturn = false;
                throw;
            }
            catch (Exception)
            {
                blnReturn = false;
                throw;
            }
            return blnReturn;
        }

        /// <summary>
        /// Delete a row from the database by passing in an pk
        /// </summary>
        public bool DeleteLUPayFrequencyRow(int vintPK)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // Deletes by key with no validation or dependency check at this layer; the DAL's
                // boolean is the only sign of whether a row was removed.
                blnReturn = objDALLUPayFrequency.DeleteRow(vintPK);

            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Delete complete pay frequency rows in the database
        /// </summary>
        public bool DeleteLUPayFrequencyRows()
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // Takes no key or filter; which rows are removed is decided inside DeleteRows.
                blnReturn = objDALLUPayFrequency.DeleteRows();

            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }

        /// <summary>
        /// Insert pay frequency row in the database by passing a pay frequency row and returning the inserted FKRow
        /// </summary>
        public bool InsertRow(
            dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            // The validator receives rlsBLLMessage by ref, so its messages reach the caller and
            // can explain a false result.
            clsLUPayFrequencyValidate objclsLUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                //Run validation
                if (objclsLUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    // Runs only after validation passes; the DAL writes the new key into
                    // rintPKRowJustInserted, which keeps its incoming value when validation fails.
                    blnReturn = objDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Insert pay frequency row in the database by passing a pay frequency row and returning the inserted FKRow
        /// This variant passes a SQL Connection and Transaction object to ensure atomicity.
        /// </summary>
        public bool InsertRow(
            dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            // Validation happens before anything touches the shared connection, so a failed check
            // returns false without using the transaction.
            clsLUPayFrequencyValidate objclsLUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                //Run validation
                if (objclsLUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    // The connection and transaction go through by ref so the insert runs inside
                    // the caller's transaction; this method neither commits nor rolls back, which
                    // is left to whoever opened rtrn.
                    blnReturn = objDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Update a pay frequency row in the database by passing a search pay frequency row
        /// </summary>
        public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsLUPayFrequencyValidate objclsLUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                //Run validation
                if (objclsLUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    // Reached only when validation passes; which row is updated depends on the key
                    // carried in vdrLUPayFrequency.
                    blnReturn = objDALLUPayFrequency.UpdateRow(vdrLUPayFrequency);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Update a pay frequency row in the database by passing a search pay frequency row and SQL connection and transaction objects.
        /// </summary>
        public bool UpdateRow(dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();
            clsLUPayFrequencyValidate objclsLUPayFrequencyValidate = new clsLUPayFrequencyValidate();

            try
            {
                //Run validation
                if (objclsLUPayFrequencyValidate.ValidateLUPayFrequency(vdrLUPayFrequency, ref rlsBLLMessage))
                {
                    // Same validated update as above, but run on the caller's connection and
                    // transaction, which this method neither commits nor closes.
                    blnReturn = objDALLUPayFrequency.UpdateRow(vdrLUPayFrequency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// Insert/Update pay frequency row in the database by passing a pay frequency row and returning the PK of the row
        /// </summary>
        public bool SaveRow(
            dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // A key greater than zero is treated as an existing row and updated; zero or a
                // negative key means insert. For example, a new row with lngPKLUPayFrequency 0
                // goes to InsertRow and gets its key back through rintPKRowJustInserted, which the
                // update path leaves unchanged. No validator runs here, so rlsBLLMessage comes
                // back as it was passed in.
                if (vdrLUPayFrequency.lngPKLUPayFrequency > 0)
                {
                    blnReturn = objDALLUPayFrequency.UpdateRow(vdrLUPayFrequency);
                }
                else
                {
                    blnReturn = objDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        /// <summary>
        /// This variant passes a SQL Connection and Transaction object to ensure atomicity.
        /// Insert/Update pay frequency row in the database by passing a pay frequency row and returning the PK of the row
        /// </summary>
        public bool SaveRow(
            dstLUPayFrequency.tblLUPayFrequencyRow vdrLUPayFrequency,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALLUPayFrequency objDALLUPayFrequency = new clsDALLUPayFrequency();

            try
            {
                // Makes the same insert-or-update choice on the key as the other SaveRow, with
                // both paths running on the caller's connection and transaction.
                if (vdrLUPayFrequency.lngPKLUPayFrequency > 0)
                {
                    blnReturn = objDALLUPayFrequency.UpdateRow(vdrLUPayFrequency, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALLUPayFrequency.InsertRow(vdrLUPayFrequency, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLEx)
            {
                blnReturn = false;
                throw SQLEx;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }

            return blnReturn;
        }

        #endregion

    }
}
