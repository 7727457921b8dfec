/*
 * Fills a caller's SqlCommand with one named parameter per column of a company row, ready for the
 * caller to execute as an insert or update. Each column is tested with IsNull, and a DBNull column
 * is sent as a default: an empty string for text, false for bits, 0 for integers, and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. Only the workflow key depends on the
 * operation, and it is added for Update alone; every other parameter is added whatever the
 * operation. The method only appends to Parameters and neither opens a connection nor runs the
 * command. The caller builds the command, calls this once, and then executes it; a second call on
 * the same command appends every name again.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using IxneRex.Datasets;

namespace IxneRex
{
    /// <summary>
    /// class to set sql parameters for Portal Company - not public
    /// </summary>
    internal class clsDALPortalCompanyParameter
    {
        /// <summary>
        /// set parameters for Portal Company
        /// </summary>
        /// <param name="rcmd"></param>
        /// <param name="vdrPortalCompany"></param>
        /// <param name="venmSQLOperation"></param>
        /// <returns></returns>
        public Boolean SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPortalCompany.tblPortalCompanyRow vdrPortalCompany, clsEnum.enmSQLOperation venmSQLOperation)
        {
            // Starts true and is read only by the closing return. Because both catch blocks
            // rethrow, a caller receives either true or an exception, but never a false return.
            Boolean blnResult = true;
            try
            {
                // set workflow key
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Only Update gets @lngWPK, added before any other parameter, so an insert has
                    // none. It is read from lngWPKPortalCompany with no IsNull check, so an Update
                    // row needs that key set; a key of 15 becomes @lngWPK = 15.
                    rcmd.Parameters.Add("@lngWPK", SqlDbType.BigInt).Value = vdrPortalCompany.lngWPKPortalCompany;
                }

                //lngPKCompany

                if (vdrPortalCompany.IsNull("lngPKCompany"))
                {
                    // The company key goes out as BigInt, whereas the beneficiary parameter class
                    // sends its own primary key as Int. A null key becomes 0, so the SQL side
                    // receives 0 for a row without one.
                    rcmd.Parameters.Add("@lngPKCompany", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPKCompany", SqlDbType.BigInt).Value = vdrPortalCompany.lngPKCompany;
                }

                //strCompanyName
                if (vdrPortalCompany.IsNull("strCompanyName"))
                {
                    // Text columns here are VarChar, a non-Unicode type, whereas the beneficiary
                    // class sends NVarChar. A null column becomes an empty string, so absent and
                    // empty text end up stored alike.
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    // No Size is given, so SqlClient infers it from the length of the string
                    // value.
                    rcmd.Parameters.Add("@strCompanyName", SqlDbType.VarChar).Value = vdrPortalCompany.strCompanyName;
                }

                //strAddress1
                if (vdrPortalCompany.IsNull("strAddress1"))
                {
                    // Address lines one to four, postcode, country and phone number all follow the
                    // same VarChar pattern with an empty-string default.
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress1", SqlDbType.VarChar).Value = vdrPortalCompany.strAddress1;
                }

                //strAddress2
                if (vdrPortalCompany.IsNull("strAddress2"))
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress2", SqlDbType.VarChar).Value = vdrPortalCompany.strAddress2;
                }

                //strAddress3
                if (vdrPortalCompany.IsNull("strAddress3"))
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress3", SqlDbType.VarChar).Value = vdrPortalCompany.strAddress3;
                }

                //strAddress4
                if (vdrPortalCompany.IsNull("strAddress4"))
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAddress4", SqlDbType.VarChar).Value = vdrPortalCompany.strAddress4;
                }

                //strPostcode
                if (vdrPortalCompany.IsNull("strPostcode"))
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPostcode", SqlDbType.VarChar).Value = vdrPortalCompany.strPostcode;
                }

                //strCountry
                if (vdrPortalCompany.IsNull("strCountry"))
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCountry", SqlDbType.VarChar).Value = vdrPortalCompany.strCountry;
                }

                //strPhoneNumber
                if (vdrPortalCompany.IsNull("strPhoneNumber"))
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPhoneNumber", SqlDbType.VarChar).Value = vdrPortalCompany.strPhoneNumber;
                }

                //strTaxRef
                if (vdrPortalCompany.IsNull("strTaxRef"))
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxRef", SqlDbType.VarChar).Value = vdrPortalCompany.strTaxRef;
                }

                //blnSERelief
                if (vdrPortalCompany.IsNull("blnSERelief"))
                {
                    // A null bit column such as this one becomes false, so a missing flag and an
                    // explicit false are sent identically.
                    rcmd.Parameters.Add("@blnSERelief", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnSERelief", SqlDbType.Bit).Value = vdrPortalCompany.blnSERelief;
                }

                //blnForenamesOnPayslip
                if (vdrPortalCompany.IsNull("blnForenamesOnPayslip"))
                {
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", SqlDbType.Bit).Value = false;

                }
                else
                {
                    // The two forename display flags below are each sent as false when null.
                    rcmd.Parameters.Add("@blnForenamesOnPayslip", SqlDbType.Bit).Value = vdrPortalCompany.blnForenamesOnPayslip;
                }

                //blnDisplayForenames
                if (vdrPortalCompany.IsNull("blnDisplayForenames"))
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnDisplayForenames", SqlDbType.Bit).Value = vdrPortalCompany.blnDisplayForenames;
                }

                //strTaxDistrict
                if (vdrPortalCompany.IsNull("strTaxDistrict"))
                {
                    // The tax district, account office, registration, VAT and account number
                    // fields that follow keep the same empty-string default.
                    rcmd.Parameters.Add("@strTaxDistrict", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxDistrict", SqlDbType.VarChar).Value = vdrPortalCompany.strTaxDistrict;
                }

                //strAccountOfficeRef
                if (vdrPortalCompany.IsNull("strAccountOfficeRef"))
                {
                    rcmd.Parameters.Add("@strAccountOfficeRef", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOfficeRef", SqlDbType.VarChar).Value = vdrPortalCompany.strAccountOfficeRef;
                }

                //strAccountOffice
                if (vdrPortalCompany.IsNull("strAccountOffice"))
                {
                    rcmd.Parameters.Add("@strAccountOffice", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountOffice", SqlDbType.VarChar).Value = vdrPortalCompany.strAccountOffice;
                }

                //strCoRegNo
                if (vdrPortalCompany.IsNull("strCoRegNo"))
                {
                    rcmd.Parameters.Add("@strCoRegNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strCoRegNo", SqlDbType.VarChar).Value = vdrPortalCompany.strCoRegNo;
                }

                //strVATNo
                if (vdrPortalCompany.IsNull("strVATNo"))
                {
                    rcmd.Parameters.Add("@strVATNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strVATNo", SqlDbType.VarChar).Value = vdrPortalCompany.strVATNo;
                }

                //strAccountNo
                if (vdrPortalCompany.IsNull("strAccountNo"))
                {
                    rcmd.Parameters.Add("@strAccountNo", SqlDbType.VarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAccountNo", SqlDbType.VarChar).Value = vdrPortalCompany.strAccountNo;
                }


                //dtmDutyStart
                if (vdrPortalCompany.IsNull("dtmDutyStart"))
                {
                    // A date cannot fall back to an empty string, so a null date becomes the
                    // shared constant clsDefaultColumnValues.dtm_DEFAULT_VALUE. A reader then sees
                    // that constant rather than NULL and cannot tell it apart from a real date
                    // equal to it.
                    rcmd.Parameters.Add("@dtmDutyStart", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    // When the row holds a date it is passed as stored. SqlDbType.DateTime accepts
                    // dates only from 1753 onwards, so an earlier row value would make the command
                    // fail when executed.
                    rcmd.Parameters.Add("@dtmDutyStart", SqlDbType.DateTime).Value = vdrPortalCompany.dtmDutyStart;
                }

                //lngWeeklyPostponement
                if (vdrPortalCompany.IsNull("lngWeeklyPostponement"))
                {
                    // Integer settings default to 0 when null: a DBNull weekly value gives
                    // @lngWeeklyPostponement = 0, and a stored 3 gives 3. The two-weekly,
                    // four-weekly and monthly values that follow work the same way, so a zero and
                    // a missing count look the same.
                    rcmd.Parameters.Add("@lngWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponement", SqlDbType.Int).Value = vdrPortalCompany.lngWeeklyPostponement;
                }

                //lngTwoWeeklyPostponement
                if (vdrPortalCompany.IsNull("lngTwoWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponement", SqlDbType.Int).Value = vdrPortalCompany.lngTwoWeeklyPostponement;
                }

                //lngFourWeeklyPostponement
                if (vdrPortalCompany.IsNull("lngFourWeeklyPostponement"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponement", SqlDbType.Int).Value = vdrPortalCompany.lngFourWeeklyPostponement;
                }

                //lngMonthlyPostponement
                if (vdrPortalCompany.IsNull("lngMonthlyPostponement"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponement", SqlDbType.Int).Value = vdrPortalCompany.lngMonthlyPostponement;
                }

                //blnAllowTalmevikToAssessWorkers
                if (vdrPortalCompany.IsNull("blnAllowTalmevikToAssessWorkers"))
                {
                    // Each IsNull call takes the column name as a string. Renaming a column
                    // therefore means changing that string, the typed property and the parameter
                    // name together.
                    rcmd.Parameters.Add("@blnAllowTalmevikToAssessWorkers", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnAllowTalmevikToAssessWorkers", SqlDbType.Bit).Value = vdrPortalCompany.blnAllowTalmevikToAssessWorkers;
                }

                //dtmThreeYearAnniversary
                if (vdrPortalCompany.IsNull("dtmThreeYearAnniversary"))
                {
                    // This is the second date that falls back to
                    // clsDefaultColumnValues.dtm_DEFAULT_VALUE when null, sent as
                    // SqlDbType.DateTime with the same 1753 lower bound.
                    rcmd.Parameters.Add("@dtmThreeYearAnniversary", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmThreeYearAnniversary", SqlDbType.DateTime).Value = vdrPortalCompany.dtmThreeYearAnniversary;
                }

                //lngEmploymentAllowance
                if (vdrPortalCompany.IsNull("lngEmploymentAllowance"))
                {
                    // Sent as Int with 0 for null, like the postponement counts.
                    rcmd.Parameters.Add("@lngEmploymentAllowance", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngEmploymentAllowance", SqlDbType.Int).Value = vdrPortalCompany.lngEmploymentAllowance;
                }

                //blnPostponeAssessOnStaging
                if (vdrPortalCompany.IsNull("blnPostponeAssessOnStaging"))
                {
                    // The bits from here through @blnProRataAgreement all default to false when
                    // null.
                    rcmd.Parameters.Add("@blnPostponeAssessOnStaging", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponeAssessOnStaging", SqlDbType.Bit).Value = vdrPortalCompany.blnPostponeAssessOnStaging;
                }

                //blnPostponeNewEmployees
                if (vdrPortalCompany.IsNull("blnPostponeNewEmployees"))
                {
                    rcmd.Parameters.Add("@blnPostponeNewEmployees", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnPostponeNewEmployees", SqlDbType.Bit).Value = vdrPortalCompany.blnPostponeNewEmployees;
                }

                //blnEnableEJPostponement
                if (vdrPortalCompany.IsNull("blnEnableEJPostponement"))
                {
                    rcmd.Parameters.Add("@blnEnableEJPostponement", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnEnableEJPostponement", SqlDbType.Bit).Value = vdrPortalCompany.blnEnableEJPostponement;
                }

                //blnPRPAlignedToTaxPeriod
                if (vdrPortalCompany.IsNull("blnPRPAlignedToTaxPeriod"))
                {
                    rcmd.Parameters.Add("@blnPRPAlignedToTaxPeriod", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnPRPAlignedToTaxPeriod", SqlDbType.Bit).Value = vdrPortalCompany.blnPRPAlignedToTaxPeriod;
                }

                //blnProRataAgreement
                if (vdrPortalCompany.IsNull("blnProRataAgreement"))
                {
                    rcmd.Parameters.Add("@blnProRataAgreement", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnProRataAgreement", SqlDbType.Bit).Value = vdrPortalCompany.blnProRataAgreement;
                }

                //dtmDelayAssessmentDate
                if (vdrPortalCompany.IsNull("dtmDelayAssessmentDate"))
                {
                    // This is the third date using the shared default date when null.
                    rcmd.Parameters.Add("@dtmDelayAssessmentDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    // A present date passes straight through, so the same DateTime range applies
                    // as for the other date parameters.
                    rcmd.Parameters.Add("@dtmDelayAssessmentDate", SqlDbType.DateTime).Value = vdrPortalCompany.dtmDelayAssessmentDate;
                }

                //lngWeeklyPostponementNewEmp
                if (vdrPortalCompany.IsNull("lngWeeklyPostponementNewEmp"))
                {
                    // The new-employee postponement counts for the four pay frequencies mirror the
                    // plain postponement block above, each defaulting to 0.
                    rcmd.Parameters.Add("@lngWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrPortalCompany.lngWeeklyPostponementNewEmp;
                }

                //lngTwoWeeklyPostponementNewEmp
                if (vdrPortalCompany.IsNull("lngTwoWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrPortalCompany.lngTwoWeeklyPostponementNewEmp;
                }

                //lngFourWeeklyPostponementNewEmp
                if (vdrPortalCompany.IsNull("lngFourWeeklyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementNewEmp", SqlDbType.Int).Value = vdrPortalCompany.lngFourWeeklyPostponementNewEmp;
                }

                //lngMonthlyPostponementNewEmp
                if (vdrPortalCompany.IsNull("lngMonthlyPostponementNewEmp"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementNewEmp", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementNewEmp", SqlDbType.Int).Value = vdrPortalCompany.lngMonthlyPostponementNewEmp;
                }

                //lngPostponeAllNewEmps
                if (vdrPortalCompany.IsNull("lngPostponeAllNewEmps"))
                {
                    // This value is sent as Int rather than Bit, so its null default is the
                    // integer 0, not false. A stored value such as 2 passes through unchanged.
                    rcmd.Parameters.Add("@lngPostponeAllNewEmps", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPostponeAllNewEmps", SqlDbType.Int).Value = vdrPortalCompany.lngPostponeAllNewEmps;
                }

                //lngWeeklyPostponementEJ
                if (vdrPortalCompany.IsNull("lngWeeklyPostponementEJ"))
                {
                    // The EJ counts repeat the same four-frequency pattern, with 0 for null.
                    rcmd.Parameters.Add("@lngWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWeeklyPostponementEJ", SqlDbType.Int).Value = vdrPortalCompany.lngWeeklyPostponementEJ;
                }

                //lngTwoWeeklyPostponementEJ
                if (vdrPortalCompany.IsNull("lngTwoWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngTwoWeeklyPostponementEJ", SqlDbType.Int).Value = vdrPortalCompany.lngTwoWeeklyPostponementEJ;
                }

                //lngFourWeeklyPostponementEJ
                if (vdrPortalCompany.IsNull("lngFourWeeklyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFourWeeklyPostponementEJ", SqlDbType.Int).Value = vdrPortalCompany.lngFourWeeklyPostponementEJ;
                }

                //lngMonthlyPostponementEJ
                if (vdrPortalCompany.IsNull("lngMonthlyPostponementEJ"))
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementEJ", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthlyPostponementEJ", SqlDbType.Int).Value = vdrPortalCompany.lngMonthlyPostponementEJ;
                }

                //lngPostponeAllEJs
                if (vdrPortalCompany.IsNull("lngPostponeAllEJs"))
                {
                    // Sent as Int like @lngPostponeAllNewEmps, with 0 for null.
                    rcmd.Parameters.Add("@lngPostponeAllEJs", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPostponeAllEJs", SqlDbType.Int).Value = vdrPortalCompany.lngPostponeAllEJs;
                }

                //blnDefineOwnPostponementOnStaging
                if (vdrPortalCompany.IsNull("blnDefineOwnPostponementOnStaging"))
                {
                    // This bit and the two that follow fall back to false when null.
                    rcmd.Parameters.Add("@blnDefineOwnPostponementOnStaging", SqlDbType.Bit).Value = false;

                }
                else
                {
                    // Sent as Bit. As for every column here, the typed property is read only after
                    // IsNull has ruled out DBNull.
                    rcmd.Parameters.Add("@blnDefineOwnPostponementOnStaging", SqlDbType.Bit).Value = vdrPortalCompany.blnDefineOwnPostponementOnStaging;
                }

                //blnWholeMonthPostponementOnNewEmp
                if (vdrPortalCompany.IsNull("blnWholeMonthPostponementOnNewEmp"))
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnNewEmp", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnNewEmp", SqlDbType.Bit).Value = vdrPortalCompany.blnWholeMonthPostponementOnNewEmp;
                }

                //blnWholeMonthPostponementOnEJ
                if (vdrPortalCompany.IsNull("blnWholeMonthPostponementOnEJ"))
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnEJ", SqlDbType.Bit).Value = false;

                }
                else
                {
                    rcmd.Parameters.Add("@blnWholeMonthPostponementOnEJ", SqlDbType.Bit).Value = vdrPortalCompany.blnWholeMonthPostponementOnEJ;
                }

                //lngenmPortalStatus
                if (vdrPortalCompany.IsNull("lngenmPortalStatus"))
                {
                    // The status goes out as its integer value. A null status becomes 0 and is
                    // sent like any other Int, with no check that 0 or the stored value is a
                    // defined status.
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrPortalCompany.lngenmPortalStatus;
                }
              
                //blnClosed
                if (vdrPortalCompany.IsNull("blnClosed"))
                {
                    rcmd.Parameters.Add("@blnClosed", SqlDbType.Bit).Value = false;

                }
                else
                {
                    // A null closed flag is sent as false, so such a company reaches the database
                    // as not closed.
                    rcmd.Parameters.Add("@blnClosed", SqlDbType.Bit).Value = vdrPortalCompany.blnClosed;
                }

                //lngenmPortalRowStatus
                if (vdrPortalCompany.IsNull("lngenmPortalRowStatus"))
                {
                    // Row status is handled the same way as @lngenmPortalStatus: Int, with 0 for
                    // null.
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrPortalCompany.lngenmPortalRowStatus;
                }

                // lngWFKPortalRegistration
                if (vdrPortalCompany.IsNull("lngWFKPortalRegistration"))
                {
                    // This is the last parameter added. The registration link is BigInt and null
                    // becomes 0, so DBNull gives 0 while a stored 42 gives 42.
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPortalCompany.lngWFKPortalRegistration;
                }


            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnResult = false;
                // Both catches set blnResult and rethrow, so the error reaches the caller. The
                // command is left holding whatever parameters were added before the failing line.
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnResult = false;
                throw ex;
            }
            // This line is reached only after every Add has run, so the value returned is true.
            return blnResult;
        }
    }
}
